Imports System.Reflection

''' <summary>
''' frmMain derrière la licence : construite sans son constructeur, qui crée le sac et donc le
''' gestionnaire de licence (il lit et écrit la clé du poste), puis le reste de ce qu'il fait.
''' Son Load (qui contrôle la licence) n'est pas branché.
''' </summary>
Public Class claFenetrePrincipaleTest

    Public Shared Function Construire(ByVal p_Bag As claBag) As ReflexClient.frmMain
        Dim l_Type As Type = GetType(ReflexClient.frmMain)
        Dim l_Main As ReflexClient.frmMain = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(l_Type), ReflexClient.frmMain)
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(l_Main, Nothing)
        For Each l_Champ As FieldInfo In l_Type.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If l_Champ.FieldType.IsArray AndAlso (l_Champ.Name.StartsWith("_LibelleVoir") OrElse l_Champ.Name.StartsWith("_EtatCheckBoxes")) Then
                Dim l_Max As Short = CShort(l_Type.GetField("_iMaxVoir" & l_Champ.Name.Replace("_LibelleVoir", "").Replace("_EtatCheckBoxes", ""), BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
                l_Champ.SetValue(l_Main, Array.CreateInstance(l_Champ.FieldType.GetElementType, l_Max + 1))
            End If
        Next
        l_Type.GetField("s_DefInstance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, l_Main)
        l_Type.GetField("_oBag", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(l_Main, p_Bag)
        l_Type.GetMethod("InitializeComponent", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Main, Nothing)
        l_Type.GetField("_ToolTip", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(l_Main, New ToolTip)
        l_Main.Formulaire_Initialiser()
        Return l_Main
    End Function

End Class
