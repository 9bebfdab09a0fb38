''' <summary>
''' Holds a user's profile and the privileges derived from it. A claUserProfile creates its own
''' claUserPrivilege in its constructor, passing itself in, so the privilege object can read the
''' profile's flags. Privileges are stored as three Long bitmasks, one general, one for cubes and
''' one for confidential data, where right number n is bit 2^(n-1). Initialiser turns the general
''' mask plus the profile flags into cached Boolean visibility options. It must run after Roles and
''' those flags are set, and again after either one changes. eListe only names two list kinds, with
''' values 0 and 1.
''' </summary>
Public Enum eListe
    GROUPES
    PROJETS
End Enum

#Region " Profils - Equipes "

Public Class claUserPrivilege

    ''' <summary>
    ''' This is a back-reference to the profile that owns this object; only Initialiser reads it,
    ''' and it must not be Nothing when Initialiser runs.
    ''' </summary>
    Dim _oUserProfile As claUserProfile

    ' *************************************************************************************************
    '
    ' ********************************     Privileges      ********************************************
    '
    ' *************************************************************************************************
    Dim _Roles As Long = 0
    Dim _Roles_Cube As Long = 0
    Dim _Roles_Confidentiel As Long = 0

    ' Droits codés (soit 1 cran d'acces)
    Dim _VoirComboSocietesToutes As Boolean = False
    Dim _VoirComboSocietesEquipeCom As Boolean = False
    Dim _VoirComboSocietesMes As Boolean = False
    Dim _VoirComboOpportunitesToutes As Boolean = False
    Dim _VoirComboOpportunitesEquipeCom As Boolean = False
    Dim _VoirComboOpportunitesMesSocietes As Boolean = False
    Dim _VoirComboOpportunitesMes As Boolean = False
    Dim _VoirListeOpportunites As Boolean = False
    Dim _VoirComboActionsToutes As Boolean = False
    Dim _VoirComboActionsEquipeCom As Boolean = False
    Dim _VoirComboActionsMesSocietes As Boolean = False
    Dim _VoirComboActionsMes As Boolean = False

    Dim _VoirComboEnrAnnules As Boolean = False
    Dim _ModificationAutorisee As Boolean = False

    Public Property Roles() As Long
        Get
            Return _Roles
        End Get
        Set(ByVal Value As Long)
            _Roles = Value
        End Set
    End Property
    Public Property Roles_Cube() As Long
        Get
            Return _Roles_Cube
        End Get
        Set(ByVal Value As Long)
            _Roles_Cube = Value
        End Set
    End Property
    Public Property Roles_Confidentiel() As Long
        Get
            Return _Roles_Confidentiel
        End Get
        Set(ByVal Value As Long)
            _Roles_Confidentiel = Value
        End Set
    End Property

    Public Property ModificationAutorisee() As Boolean
        Get
            Return _ModificationAutorisee
        End Get
        Set(ByVal Value As Boolean)
            _ModificationAutorisee = Value
        End Set
    End Property

    Public Property VoirComboSocietesToutes() As Boolean
        Get
            Return _VoirComboSocietesToutes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboSocietesToutes = Value
        End Set
    End Property
    Public Property VoirComboSocietesEquipeCom() As Boolean
        Get
            Return _VoirComboSocietesEquipeCom
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboSocietesEquipeCom = Value
        End Set
    End Property
    Public Property VoirComboSocietesMes() As Boolean
        Get
            Return _VoirComboSocietesMes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboSocietesMes = Value
        End Set
    End Property
    Public Property VoirComboOpportunitesToutes() As Boolean
        Get
            Return _VoirComboOpportunitesToutes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboOpportunitesToutes = Value
        End Set
    End Property
    Public Property VoirComboOpportunitesEquipeCom() As Boolean
        Get
            Return _VoirComboOpportunitesEquipeCom
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboOpportunitesEquipeCom = Value
        End Set
    End Property
    Public Property VoirComboOpportunitesMesSocietes() As Boolean
        Get
            Return _VoirComboOpportunitesMesSocietes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboOpportunitesMesSocietes = Value
        End Set
    End Property
    Public Property VoirComboOpportunitesMes() As Boolean
        Get
            Return _VoirComboOpportunitesMes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboOpportunitesMes = Value
        End Set
    End Property
    Public Property VoirListeOpportunites() As Boolean
        Get
            Return _VoirListeOpportunites
        End Get
        Set(ByVal Value As Boolean)
            _VoirListeOpportunites = Value
        End Set
    End Property
    Public Property VoirComboActionsToutes() As Boolean
        Get
            Return _VoirComboActionsToutes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboActionsToutes = Value
        End Set
    End Property
    Public Property VoirComboActionsEquipeCom() As Boolean
        Get
            Return _VoirComboActionsEquipeCom
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboActionsEquipeCom = Value
        End Set
    End Property
    Public Property VoirComboActionsMesSocietes() As Boolean
        Get
            Return _VoirComboActionsMesSocietes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboActionsMesSocietes = Value
        End Set
    End Property
    Public Property VoirComboActionsMes() As Boolean
        Get
            Return _VoirComboActionsMes
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboActionsMes = Value
        End Set
    End Property
    Public Property VoirComboEnrAnnules() As Boolean
        Get
            Return _VoirComboEnrAnnules
        End Get
        Set(ByVal Value As Boolean)
            _VoirComboEnrAnnules = Value
        End Set
    End Property
    ''' <summary>
    ''' The constructor only stores the profile reference; it computes nothing, so the visibility
    ''' flags remain False until Initialiser is called.
    ''' </summary>
    Public Sub New(ByVal p_oUserProfile As claUserProfile)
        _oUserProfile = p_oUserProfile
    End Sub

    ''' <summary>
    ''' Flags that combine a privilege with "...EquipeCom" also require a supervised team to be
    ''' defined. For example, a user with the team-companies bit set but EquipeComEncadreeDefinie
    ''' False does not get _VoirComboSocietesEquipeCom.
    ''' </summary>
    Public Sub Initialiser()

        _VoirComboSocietesToutes = [Get](ePrivilege.Visibilité_des_sociétés_toutes)
        _VoirComboSocietesEquipeCom = ([Get](ePrivilege.Visibilité_des_sociétés_de_mon_équipe) AndAlso _oUserProfile.EquipeComEncadreeDefinie)
        ' The "Mes" and "MesSocietes" options depend only on the profile's commercial and
        ' follow-up flags, never on a privilege bit.
        _VoirComboSocietesMes = (_oUserProfile.CommercialDefini OrElse _oUserProfile.SuiviAffaireDefini)
        _VoirComboOpportunitesToutes = [Get](ePrivilege.Visibilité_des_opportunités_toutes)
        _VoirComboOpportunitesEquipeCom = ([Get](ePrivilege.Visibilité_des_opportunités_de_mon_équipe) AndAlso _oUserProfile.EquipeComEncadreeDefinie)
        _VoirComboOpportunitesMesSocietes = (_oUserProfile.CommercialDefini OrElse _oUserProfile.SuiviAffaireDefini)
        _VoirComboOpportunitesMes = _oUserProfile.CommercialDefini
        ' The opportunity list is visible through either path: the all-opportunities bit, or the
        ' user being a commercial.
        _VoirListeOpportunites = ([Get](ePrivilege.Visibilité_des_opportunités_toutes) OrElse _oUserProfile.CommercialDefini)
        _VoirComboActionsToutes = [Get](ePrivilege.Visibilité_des_actions_toutes)
        _VoirComboActionsEquipeCom = ([Get](ePrivilege.Visibilité_des_actions_de_mon_équipe) AndAlso _oUserProfile.EquipeComEncadreeDefinie)
        _VoirComboActionsMesSocietes = (_oUserProfile.CommercialDefini OrElse _oUserProfile.SuiviAffaireDefini)
        ' This is set to True for every user, whatever their roles or profile.
        _VoirComboActionsMes = True
        _VoirComboEnrAnnules = [Get](ePrivilege.Option_voir_client_annulé)
        _ModificationAutorisee = [Get](ePrivilege.Option_modifier_un_element)

    End Sub

    ''' <summary>
    ''' The numeric value of the ePrivilege member is used as the 1-based bit position in _Roles.
    ''' </summary>
    Public Function [Get](ByVal p_droit As ePrivilege) As Boolean
        Return GetFromRole(_Roles, p_droit)
    End Function

    ''' <summary>
    ''' This reads the separate cube mask, using the eTypeCube value as the bit position; it is
    ''' independent of _Roles.
    ''' </summary>
    Public Function VoirCube(ByVal p_TypeCube As eTypeCube) As Boolean
        Return GetFromRole(_Roles_Cube, p_TypeCube)
    End Function

    Public Function VoirConfidentiel(ByVal p_Typecube As eTypeCube) As Boolean
        Return GetFromRole(_Roles_Confidentiel, p_Typecube)
    End Function


    ''' <summary>
    ''' Example: p_droit = 3 gives 2^2 = 4. A mask of 6 (binary 110) And 4 equals 4, so the result
    ''' is True; a mask of 3 gives 0, so False. If p_droit = 0, Pow returns 0.5, which CLng rounds
    ''' to 0, and 0 = 0 makes the result True for any mask. If p_droit is 64 or more, 2^63 does not
    ''' fit in a Long, so CLng throws an OverflowException.
    ''' </summary>
    Public Shared Function GetFromRole(ByVal p_Roles As Long, ByVal p_droit As Short) As Boolean
        Dim l_Val_Puissance As Long = CLng(System.Math.Pow(2, p_droit - 1))
        If (p_Roles And l_Val_Puissance) = l_Val_Puissance Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns a new mask and leaves the caller's variable unchanged, since p_Roles is passed
    ''' ByVal. The bit is only added or removed when it actually changes, so repeated calls have no
    ''' further effect. Example: mask 4, right 1, True gives 5; calling again with True still gives
    ''' 5; then False gives 4.
    ''' </summary>
    Public Shared Function SetToRole(ByVal p_Roles As Long, ByVal p_droit As Short, ByVal p_val_droit As Boolean) As Long
        Dim l_Val_Puissance As Long = CLng(System.Math.Pow(2, p_droit - 1))
        SetToRole = p_Roles
        If p_val_droit = True Then
            If Not GetFromRole(p_Roles, p_droit) Then
                SetToRole += l_Val_Puissance
            End If
        Else
            If GetFromRole(p_Roles, p_droit) Then
                SetToRole -= l_Val_Puissance
            End If
        End If
    End Function
End Class

''' <summary>
''' A plain holder for profile data. Its constructor creates the privilege object bound to this
''' profile. Setting Privilege to an object built for another profile keeps that object's reference
''' to the other profile.
''' </summary>
Public Class claUserProfile

    Dim _oUserPrivilege As claUserPrivilege

    ''' <summary>
    ''' Each ...Defini flag is stored separately from its Id. Initialiser reads only the flags, so
    ''' setting an Id without setting its flag does not change visibility.
    ''' </summary>
    Dim _EnvironnementDefini As Boolean = False
    Dim _Id_Env As Integer = 0
    Dim _Lib_Env As String = ""

    Dim _SuiviAffaireDefini As Boolean = False
    Dim _Id_Suivi_Affaire As Integer = 0

    Dim _CommercialDefini As Boolean = False

    Dim _Id_Commercial As Integer = 0

    Dim _EquipeComEncadreeDefinie As Boolean = False
    Dim _Id_EquipeComEncadree As Integer = 0
    Dim _Lib_EquipeComEncadree As String = ""
    ''' <summary>
    ''' Both lists start empty and non-null, but their setters accept Nothing, which callers would
    ''' then have to check for.
    ''' </summary>
    Dim _TabEquipeCom As New ArrayList
    Dim _TabEquipeUser As New ArrayList

    Dim _Id_User As Integer = 0
    Dim _Nom As String = ""
    Dim _Prenom As String = ""
    Dim _Email As String = ""

    ''' <summary>
    ''' This starts at Date.MinValue until it is assigned, so any comparison treats an unset value
    ''' as the oldest possible date.
    ''' </summary>
    Dim _Date_Maj_Password As DateTime = Date.MinValue

    Dim _Id_Profil As Integer = 0

    Public Sub New()
        _oUserPrivilege = New claUserPrivilege(Me)
    End Sub

    Public Property Privilege() As claUserPrivilege
        Get
            Return _oUserPrivilege
        End Get
        Set(ByVal Value As claUserPrivilege)
            _oUserPrivilege = Value
        End Set
    End Property

    Public Property TabEquipeCom() As ArrayList
        Get
            Return _TabEquipeCom
        End Get
        Set(ByVal Value As ArrayList)
            _TabEquipeCom = Value
        End Set
    End Property
    Public Property TabEquipeUser() As ArrayList
        Get
            Return _TabEquipeUser
        End Get
        Set(ByVal Value As ArrayList)
            _TabEquipeUser = Value
        End Set
    End Property

    Public Property EnvironnementDefini() As Boolean
        Get
            Return _EnvironnementDefini
        End Get

        Set(ByVal Value As Boolean)
            _EnvironnementDefini = Value
        End Set
    End Property
    Public Property Id_Env() As Integer
        Get
            Return _Id_Env
        End Get
        Set(ByVal Value As Integer)
            _Id_Env = Value
        End Set
    End Property
    Public Property Lib_Env() As String
        Get
            Return _Lib_Env
        End Get
        Set(ByVal Value As String)
            _Lib_Env = Value
        End Set
    End Property

    Public Property SuiviAffaireDefini() As Boolean
        Get
            Return _SuiviAffaireDefini
        End Get
        Set(ByVal Value As Boolean)
            _SuiviAffaireDefini = Value
        End Set
    End Property
    Public Property Id_Suivi_Affaire() As Integer
        Get
            Return _Id_Suivi_Affaire
        End Get
        Set(ByVal Value As Integer)
            _Id_Suivi_Affaire = Value
        End Set
    End Property

    Public Property CommercialDefini() As Boolean
        Get
            Return _CommercialDefini
        End Get
        Set(ByVal Value As Boolean)
            _CommercialDefini = Value
        End Set
    End Property
    Public Property Id_Commercial() As Integer
        Get
            Return _Id_Commercial
        End Get
        Set(ByVal Value As Integer)
            _Id_Commercial = Value
        End Set
    End Property

    Public Property EquipeComEncadreeDefinie() As Boolean
        Get
            Return _EquipeComEncadreeDefinie
        End Get
        Set(ByVal Value As Boolean)
            _EquipeComEncadreeDefinie = Value
        End Set
    End Property
    Public Property Id_EquipeComEncadree() As Integer
        Get
            Return _Id_EquipeComEncadree
        End Get
        Set(ByVal Value As Integer)
            _Id_EquipeComEncadree = Value
        End Set
    End Property
    Public Property Lib_EquipeComEncadree() As String
        Get
            Return _Lib_EquipeComEncadree
        End Get
        Set(ByVal Value As String)
            _Lib_EquipeComEncadree = Value
        End Set
    End Property

    Public Property Id_User() As Integer
        Get
            Return _Id_User
        End Get
        Set(ByVal Value As Integer)
            _Id_User = Value
        End Set
    End Property
    Public Property Nom() As String
        Get
            Return _Nom
        End Get
        Set(ByVal Value As String)
            _Nom = Value
        End Set
    End Property
    Public Property Prenom() As String
        Get
            Return _Prenom
        End Get
        Set(ByVal Value As String)
            _Prenom = Value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal Value As String)
            _Email = Value
        End Set
    End Property

    Public Property Id_Profil() As Integer
        Get
            Return _Id_Profil
        End Get
        Set(ByVal Value As Integer)
            _Id_Profil = Value
        End Set
    End Property

    Public Property Date_Maj_Password() As DateTime
        Get
            Return _Date_Maj_Password
        End Get
        Set(ByVal Value As DateTime)
            _Date_Maj_Password = Value
        End Set
    End Property
End Class
#End Region
