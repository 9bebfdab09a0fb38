Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports DrariFen
Imports CalreVo.Kernel


''' <summary>
''' Business layer for companies. It fills lists with per-row visibility flags, saves companies
''' in g_DataLayer transactions with change tracing, and configures list fields and pickers. The
''' user and environment are fixed at construction.
''' </summary>
Public Class claAppSociete

    Private _oBag As claBag
    Private _AppModif As claAppModif
    Private _AppCache As claAppCache
    Private _AppMeta As claAppMeta
    Private _DataSociete As ReflexClient.DataLayer.claDataSociete
    Private _DataEtablis As ReflexClient.DataLayer.claDataEtablis 'chargée tt seule en cas de besoin
    Private _DataContact As ReflexClient.DataLayer.claDataContact
    Private _DataFiliale As ReflexClient.DataLayer.claDataFiliale   'chargée tt seule en cas de besoin
    Private _DataOpport As DataLayer.claDataOpport                  'chargée tt seule en cas de besoin
    Private _DataOpportPart As DataLayer.claDataOpportPart          'chargée tt seule en cas de besoin
    Private _DataOpportConc As DataLayer.claDataOpportConc          'chargée tt seule en cas de besoin
    Private _DataAction As DataLayer.claDataAction                  'chargée tt seule en cas de besoin
    Private _Id_env As Integer
    Private _Id_user As Integer
    Private _oSoundex As claSoundex

    Private _Option_Toutes As Boolean
    Private _Option_Equipe As Boolean

    Private _TableContactUpdated As Boolean = False

    Private _Nom_Contact_Zero As String = ""
    '----declarations pour la classe comportementale clalistes
    Private _ErrorMsg As String = ""
    Private _ListeParam_InclureAnnules As Boolean = False
    Private _ListeParam_Filtre As String = ""


    '------------------------------------------------
    '           PROPRIETES PUBLIC
    '------------------------------------------------

    Public Sub New(ByVal p_oBag As claBag)
        '------------------------------------------------
        'Constructeur principal
        '
        '------------------------------------------------
        Me._oBag = p_oBag
        Me._Id_env = p_oBag.UserProfile.Id_Env
        Me._Id_user = p_oBag.UserProfile.Id_User

        Me._AppCache = New claAppCache(Me._Id_env, Me._Id_user, True)

        Me._AppModif = New claAppModif()
        Me._DataSociete = New ReflexClient.DataLayer.claDataSociete(Me._Id_env)
        Me._DataContact = New ReflexClient.DataLayer.claDataContact(Me._Id_env)
        Me._AppMeta = New claAppMeta(Me._Id_env, Me._Id_user, eSchemaTable.crmd_societe)
        ' These data objects, like the partnership, competition and action ones, stay Nothing
        ' until a rule or removal first needs them.
        Me._DataEtablis = Nothing
        Me._DataFiliale = Nothing
        Me._DataOpport = Nothing


        Me._oSoundex = New claSoundex

        ' Privileges are read once here. A later change to the user's privileges is not seen
        ' by an existing instance.
        Me._Option_Toutes = Me._oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_sociétés_toutes)
        Me._Option_Equipe = Me._oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_sociétés_de_mon_équipe)

    End Sub 'New

    Public Property ListeParam_InclureAnnules() As Boolean
        Get
            Return Me._ListeParam_InclureAnnules
        End Get
        Set(ByVal Value As Boolean)
            Me._ListeParam_InclureAnnules = Value
        End Set
    End Property
    Public Property ListeParam_Filtre() As String
        Get
            Return Me._ListeParam_Filtre
        End Get
        Set(ByVal Value As String)
            Me._ListeParam_Filtre = Value
        End Set
    End Property


    Public ReadOnly Property TableContactUpdated() As Boolean
        Get
            Return Me._TableContactUpdated
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return Me._ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Returns the last SQL text recorded by the company data object. The constructor always
    ''' creates that object, so the empty branch is not reached in normal use.
    ''' </summary>
    Public ReadOnly Property LastRequest() As String
        Get
            If Not Me._DataSociete Is Nothing _
            Then
                Return Me._DataSociete.Result_Request
            Else
                Return ""
            End If
        End Get
    End Property

    Public Sub Fill_Liste_Societes(ByVal ds As dsSociete1)
        '-----------------------------------
        'Rempli la table avec les sociétés
        '   (h de Reflex)
        '
        '-----------------------------------
        ds.Clear()
        Me._DataSociete.Fill_Liste_Societes(ds)

        For Each dr As dsSociete1.crmd_societeRow In ds.crmd_societe.Rows
            ' A group id of 0 gets an empty group label.
            If dr.id_groupe = 0 Then
                dr.lib_groupe = ""
            End If
            ' lib_type_relation is resolved from the cached fixed list. The other Fill_Liste_*
            ' methods leave it unset.
            dr.lib_type_relation = Me._AppCache.LibFix_TypeRelation(dr.id_type_relation)

            Me.Set_Filter_Row(dr)
        Next

        ' AcceptChanges keeps the labels and filter flags set above from leaving rows marked
        ' as modified.
        ds.AcceptChanges()
    End Sub 'Fill_Liste_Societes

    Public Sub Fill_Liste_Concurrents(ByVal ds As dsSociete1, ByVal p_Id_Societe As Integer)
        '-------------------------------------------------------------------
        'Rempli la table avec les sociétés concurrentes de la société donnée
        '
        '-------------------------------------------------------------------
        ds.Clear()
        ' Unlike Fill_Liste_Societes, this list does not fill lib_type_relation.
        Me._DataSociete.Fill_Liste_Concurrents(ds, p_Id_Societe)

        For Each dr As dsSociete1.crmd_societeRow In ds.crmd_societe.Rows
            If dr.id_groupe = 0 Then
                dr.lib_groupe = ""
            End If
            Me.Set_Filter_Row(dr)

        Next

        ds.AcceptChanges()

    End Sub

    Public Sub Fill_Liste_Partenaires(ByVal ds As dsSociete1, ByVal p_Id_Societe As Integer)
        '-------------------------------------------------------------------
        'Rempli la table avec les sociétés partenaires de la société donnée
        '
        '-------------------------------------------------------------------
        ds.Clear()
        Me._DataSociete.Fill_Liste_Partenaires(ds, p_Id_Societe)

        For Each dr As dsSociete1.crmd_societeRow In ds.crmd_societe.Rows
            If dr.id_groupe = 0 Then
                dr.lib_groupe = ""
            End If
            Me.Set_Filter_Row(dr)

        Next

        ds.AcceptChanges()
    End Sub


    Public Sub Fill_Liste_Concurrents_Groupe(ByVal ds As dsSociete1, ByVal p_Id_Groupe As Integer)
        '-------------------------------------------------------------------
        'Rempli la table avec les sociétés concurrentes appartenantà un groupe donné
        '
        '-------------------------------------------------------------------
        ds.Clear()
        Me._DataSociete.Fill_Liste_Concurrents_Groupe(ds, p_Id_Groupe)

        For Each dr As dsSociete1.crmd_societeRow In ds.crmd_societe.Rows
            If dr.id_groupe = 0 Then
                dr.lib_groupe = ""
            End If
            Me.Set_Filter_Row(dr)

        Next

        ds.AcceptChanges()
    End Sub

    Public Sub Fill_Liste_Partenaires_Groupe(ByVal ds As dsSociete1, ByVal p_Id_Groupe As Integer)
        '-------------------------------------------------------------------
        'Rempli la table avec les sociétés partenaires appartenant à un groupe donné
        '
        '-------------------------------------------------------------------
        ds.Clear()
        Me._DataSociete.Fill_Liste_Partenaires_Groupe(ds, p_Id_Groupe)

        For Each dr As dsSociete1.crmd_societeRow In ds.crmd_societe.Rows
            If dr.id_groupe = 0 Then
                dr.lib_groupe = ""
            End If
            Me.Set_Filter_Row(dr)

        Next

        ds.AcceptChanges()
    End Sub

    '-------------------------------------------------------------------------
    'Identifie la raison d'affichage de la société selon 3 critères :
    '-------------------------------------------------------------------------
    '
    '
    Public Sub Set_Filter_Row(ByVal p_row As dsSociete1.crmd_societeRow)
        '
        '
        Dim v_filtre_equipe As Boolean = False
        Dim v_filtre_mes As Boolean = False
        Dim v_filtre_visible As Boolean = False

        '----commercial : moi
        '
        'si le commercial principal ou
        '   le commercial 2 ou
        '   le commercial 3
        'est moi
        '    alors
        '             je montre la société
        If Me._oBag.UserProfile.Id_Commercial > 0 Then
            If p_row.id_commercial = Me._oBag.UserProfile.Id_Commercial _
            OrElse p_row.id_commercial_2 = Me._oBag.UserProfile.Id_Commercial _
            OrElse p_row.id_commercial_3 = Me._oBag.UserProfile.Id_Commercial _
            Then
                v_filtre_mes = True
            End If
        End If

        '----suivi affaire
        '
        'si le suivi affaire est moi    alors
        '   je montre la société
        '   le filtre est etendu pour moi
        '    je dois pouvoir voir toutes les sociétés sur lesquelles je suis suivi affaire
        If Me._oBag.UserProfile.Id_Suivi_Affaire > 0 Then
            If p_row.id_suivi_affaire = Me._oBag.UserProfile.Id_Suivi_Affaire Then
                v_filtre_mes = True
            End If
        End If

        '------------------------------------------------------------------
        'IMPORTANT:
        'ces deux premiers criteres peuvent être appliques simultanement
        'dans le champ filtre
        'SI on est suivi affaire ET commercial
        '      => OK donc indifférent
        'SI on est suivi affaire ET collegue
        '      => pas d'importance car toutes les societes collegues
        '         sont afficheees quand même
        'SI on est commercial ET suivi affaire
        '      => OK donc indifférent
        'SI on est commercial ET collegue
        '      cas peu probable mais = suivi affaire visible plus le reste des sociétés collegues
        '******************************************************************
        'il est donc correct d'appliquer ces deux criteres simultanement:
        'FILTRE=
        '     Si(filtre=true OR suivi affaire = moi OR commercial=moi , true, false)
        'c'est ce qui a été fait

        '----commercial dans mon equipe
        '--équivalent à l'existence du privilege @[Liste Commercial:Collègues] ET NON @[Liste Commercial:Toutes]
        '
        'si le commercial 1 OU le commercial 2 OU le commercial 3 appartient à mon équipe
        '    alors je montre la société avec le filtre étendu pour mes collègues
        If Me._Option_Equipe Then
            '----------------------------------------------------
            'Le commercial est collègue  OU    Le commercial 2 est collegue   OU   Le commercial 3 est collegue
            If Me._oBag.UserProfile.TabEquipeCom.Contains(p_row.id_commercial) _
            OrElse Me._oBag.UserProfile.TabEquipeCom.Contains(p_row.id_commercial_2) _
            OrElse Me._oBag.UserProfile.TabEquipeCom.Contains(p_row.id_commercial_3) _
            Then
                v_filtre_equipe = True
            End If
        End If

        '***********************************************************************
        'Le filtre est appliqué sur l'affichage de la société 
        'SI  (@[Liste Commercial:Toutes]
        '    ou les sociétés toute catégorie commerciale
        '    ou filtre_equipe=true 
        '    ou filtre_mes=true  )
        '=> la société est affichée
        '***********************************************************************
        '---------------------------
        'Gestion privilege simplifiee:
        'Tel que j'ai compris cette relation :
        'Toutes => Collèguesif => Mes
        'Bleu =>Bleu Clair => Vert foncé
        'donc si Toutes (vert foncé) OU collègues (bleu clair) OU  Moi (uniquement bleu) => affichage société
        If Me._Option_Toutes Then
            v_filtre_visible = True '   affichage  tt
        ElseIf p_row.id_type_relation = eSchemaTypeRelation.Concurrent OrElse p_row.id_type_relation = eSchemaTypeRelation.Fournisseur OrElse p_row.id_type_relation = eSchemaTypeRelation.Partenaire Then
            v_filtre_visible = True '   affichage normal
        Else
            ' Any other relation type is visible only when the team or personal test above
            ' matched. filtre_equipe and filtre_mes are stored on every row whatever the
            ' visibility outcome.
            v_filtre_visible = v_filtre_equipe Or v_filtre_mes  ': affichage des postprospects (tous commerciaux),
        End If
        '-------------------------
        p_row.filtre_equipe = v_filtre_equipe
        p_row.filtre_mes = v_filtre_mes
        p_row.filtre_visible = v_filtre_visible

    End Sub

    ''' <summary>
    ''' Builds the SQL WHERE fragment for the salesperson privileges. It tests the three
    ''' salesperson columns, using the team ids when the team privilege is held, OR the
    ''' follow-up column. p_alias_Societe is prefixed to every column. The relation-type
    ''' exemption applied in Set_Filter_Row is not part of this string.
    ''' </summary>
    Public Function Get_Filter_Privilege_String(ByVal p_alias_Societe As String) As String
        '-------------------------------------------------------------------------
        'retourne le filtre concernant le commercial en fonction des privilèges
        'utile pour le Fill_Liste_Societe
        '-------------------------------------------------------------------------
        '
        Dim v_Id_com As String = ""
        Dim v_Index As Integer
        Dim str As String = ""

        '********************************************
        'Si Toutes, on affiche toutes les societes
        '********************************************
        If Me._Option_Toutes Then
            'retourne une chaine vide pour empêcher le filtre commercial
            Return str
        End If

        '****************************************************************************
        'le filtre se construit alors 
        '(si!=NULL(id_commercial1) alors "id_commerc=xx" sinon "id_commerc_2=xx") "
        '                           OU id_suivi-affaire= id suivi affaire"
        '****************************************************************************

        If Me._Option_Equipe Then
            If Me._oBag.UserProfile.Id_Commercial > 0 Then
                v_Id_com = "," & Me._oBag.UserProfile.Id_Commercial
            Else
                v_Id_com = ""
            End If

            For v_Index = 0 To Me._oBag.UserProfile.TabEquipeCom.Count - 1
                v_Id_com &= "," & Me._oBag.UserProfile.TabEquipeCom.Item(v_Index)
            Next

            ' Example: salesperson 12 with team ids 7 and 9 gives v_Id_com ",12,7,9".
            ' Substring(1) drops the leading comma, giving so.id_commercial IN (12,7,9) OR
            ' so.id_commercial_2 IN (12,7,9) OR so.id_commercial_3 IN (12,7,9).
            If v_Id_com.Length > 0 Then
                str = p_alias_Societe & ".id_commercial IN (" & v_Id_com.Substring(1) & _
                ") OR " & p_alias_Societe & ".id_commercial_2 IN (" & v_Id_com.Substring(1) & _
                ") OR " & p_alias_Societe & ".id_commercial_3 IN (" & v_Id_com.Substring(1) & ")"
            End If
        Else
            If Me._oBag.UserProfile.Id_Commercial > 0 Then
                '-----pas de section colleguesif
                str &= _
                p_alias_Societe & ".id_commercial=" & Me._oBag.UserProfile.Id_Commercial & _
                " OR " & p_alias_Societe & ".id_commercial_2=" & Me._oBag.UserProfile.Id_Commercial & _
                " OR " & p_alias_Societe & ".id_commercial_3=" & Me._oBag.UserProfile.Id_Commercial
            End If
        End If

        ' The follow-up condition is appended with OR, so a company followed by this user
        ' passes even when none of its salespeople match.
        If Me._oBag.UserProfile.Id_Suivi_Affaire > 0 Then
            SqlTools.addOr(str, p_alias_Societe & ".id_suivi_affaire=" & Me._oBag.UserProfile.Id_Suivi_Affaire)
        End If

        Return str

    End Function

    Public Sub New_Detail_Societe( _
                                    ByVal ds As dsSociete0, _
                                    ByVal dsMeta As dsMetaData0 _
                                    )
        '-----------------------------------
        'Remplissage d'une nouvelle ligne
        '
        '-----------------------------------
        'i. Vider la table
        ds.Clear()

        Dim oSociete As dsSociete0.crmd_societeRow
        Dim oComplement As dsSociete0.complementRow

        'a. Remplir la table principale
        oSociete = ds.crmd_societe.Newcrmd_societeRow
        'la table doit etre vide au prealable pour que le import_struct_table initialise les valeurs par defaut
        Me._DataSociete.Init_Row_Societe(oSociete)
        ds.crmd_societe.Addcrmd_societeRow(oSociete)

        'b. ajout d'une ligne de complement (donnees calculees)
        oComplement = ds.complement.NewcomplementRow
        ' A new company shows the environment's contact-zero name as its principal contact.
        oComplement.nom_prenom_contact = Me.f_Get_Nom_Contact_Zero()
        ds.complement.AddcomplementRow(oComplement)

        'c. initialiser les données complémentaires
        Me._AppMeta.Init_Detail_Meta_data(dsMeta)

    End Sub 'New_Detail_Societe

    Public Sub Fill_Detail_Societe( _
                                        ByVal ds As dsSociete0, _
                                        ByVal dsMeta As dsMetaData0, _
                                        ByVal p_id_societe As Integer _
                                )
        '------------------------------------------------
        'Rempli la table avec la société dont la clé est donnée
        '
        '------------------------------------------------
        'i. Vider la table
        ds.Clear()

        Dim oSociete As dsSociete0.crmd_societeRow
        Dim oComplement As dsSociete0.complementRow
        Dim oContact As claStoElement

        'a. Remplir la table principale
        Me._DataSociete.Fill_Detail_Societe(ds, p_id_societe)

        'b. controler la presence de la ligne
        If ds.crmd_societe.Rows.Count > 0 Then
            oSociete = DirectCast(ds.crmd_societe.Rows(0), dsSociete0.crmd_societeRow)
            'traitement des null
            If oSociete.Iscod_societe_erpNull Then
                ' A null ERP code becomes an empty string, so the typed column can be read
                ' without a null check.
                oSociete.cod_societe_erp = ""
            End If

            'c. ajout d'une ligne de complement (donnees calculees)
            oComplement = ds.complement.NewcomplementRow
            ds.complement.AddcomplementRow(oComplement)

            'contact principal
            oContact = Me.Get_Contact_Principal(p_id_societe)
            oComplement.id_contact = CInt(oContact.Id)
            oComplement.nom_prenom_contact = oContact.Libelle
            'AcceptChanges, effet de bord du AddcomplementRow(c)
            ds.AcceptChanges()
        End If

        'd. remplissage du meta data
        Me._AppMeta.Fill_Detail_Meta_data_ByCle(dsMeta, p_id_societe)

    End Sub 'Fill_Detail_Societe

    Public Function Add_Detail_Societe( _
                                        ByVal ds As dsSociete0, _
                                        ByVal dsMeta As dsMetaData0 _
                                        ) As Boolean
        '------------------------------------------------
        'Création d'un nouvelle ligne
        '
        '------------------------------------------------

        Dim oSociete As dsSociete0.crmd_societeRow
        ' The dataset must hold the new company as its first crmd_societe row, as
        ' New_Detail_Societe leaves it.
        oSociete = DirectCast(ds.crmd_societe.Rows(0), dsSociete0.crmd_societeRow)

        ' Clears ErrorMsg and TableContactUpdated, so a False return carries only messages
        ' from this call.
        Me.f_Raz_indicateurs()

        'debut de transaction
        g_DataLayer.BeginTransaction()

        'regles de gestion
        If Me.f_Rule_Lib_Societe(oSociete) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' Uniqueness is checked only on creation. Update_Detail_Societe applies
        ' f_Rule_Lib_Societe alone.
        If Me.f_Rule_Lib_Societe_Unique(oSociete) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        'Numérotation
        oSociete.id_societe = CInt(g_DataLayer.GetNextId(eSchemaTable.crmd_societe))
        If oSociete.id_societe = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If

        'b. Mise à jour des meta données associées
        If Not Me._AppMeta.Update_Detail_Meta_data(dsMeta, oSociete.id_societe) Then
            Me._ErrorMsg = Me._AppMeta.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'c. modif trace
        If Not Me._AppModif.Trace_Add(eSchemaTable.crmd_societe, oSociete.id_societe) Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'e. 1 maj de la table principale
        If Not Me._DataSociete.Update_Detail_Societe(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'd. commit
        Return g_DataLayer.Commit()

    End Function


    Public Function Update_Detail_Societe( _
                                            ByVal ds As dsSociete0, _
                                            ByVal dsMeta As dsMetaData0 _
                                            ) As Boolean
        '------------------------------------------------
        'maj de la societe
        'utilise les infos stockées dans le dataset
        '------------------------------------------------

        Dim oSociete As dsSociete0.crmd_societeRow
        Dim oComplement As dsSociete0.complementRow

        ' Both the company row and the complement row must already exist, as
        ' Fill_Detail_Societe leaves them.
        oSociete = DirectCast(ds.crmd_societe.Rows(0), dsSociete0.crmd_societeRow)
        oComplement = DirectCast(ds.complement.Rows(0), dsSociete0.complementRow)

        Me.f_Raz_indicateurs()

        'debut de transaction
        g_DataLayer.BeginTransaction()

        'regles de gestion
        If Me.f_Rule_Lib_Societe(oSociete) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        'a. Mise à jour des meta données associées
        If Not Me._AppMeta.Update_Detail_Meta_data(dsMeta, oSociete.id_societe) Then
            Me._ErrorMsg = Me._AppMeta.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'b. modif trace
        If Not Me._AppModif.Extract_Changes(ds, eSchemaTable.crmd_societe, oSociete.id_societe, "crmd_societe") Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'c. 1 maj de la table principale
        If Not Me._DataSociete.Update_Detail_Societe(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'd. commit
        Return g_DataLayer.Commit()

    End Function 'Update_Detail_Societe

    Public Function Remove_Societe(ByVal p_id_Societe As Integer) As Boolean
        '------------------------------------------------
        'suppression logique de la societe
        '
        '------------------------------------------------

        Me.f_Raz_indicateurs()

        'debut de transaction
        g_DataLayer.BeginTransaction()

        '----regles de gestion-----------------------------------------
        'Vérification qu'aucune des informations suivantes n'existe:
        '   - contact
        '   - établissement
        '   - opportunite
        '   - concurrence
        '   - partenariat
        '   - action
        '--------------------------------------------------------------
        If Me.f_Rule_Zero_References(p_id_Societe) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        'a. modif trace
        If Not Me._AppModif.Trace_Logical_Remove(eSchemaTable.crmd_societe, p_id_Societe) Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'b. 1 maj de la table principale
        If Not Me._DataSociete.Remove_Societe(p_id_Societe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'd. Mise à jour des meta données associées
        If Not Me._AppMeta.Remove_Meta_data_ByCle(p_id_Societe) Then
            Me._ErrorMsg = Me._AppMeta.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'c. Supprimer les filiales
        If Not Me.f_Remove_Filiales(p_id_Societe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'e. commit
        Return g_DataLayer.Commit()

    End Function 'Remove_Societe

    ''' <summary>
    ''' Restores only the company and its metadata. Subsidiaries removed by Remove_Societe are
    ''' not restored here.
    ''' </summary>
    Public Function UnRemove_Societe(ByVal p_id_Societe As Integer) As Boolean
        '----------------------------------------------------------
        'Suppression de l'indicateur de suppression logique de la Societe
        '
        '--------------------------------------------------------
        Me.f_Raz_indicateurs()

        'debut de transaction
        g_DataLayer.BeginTransaction()

        'a. modif trace
        If Not Me._AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_societe, p_id_Societe) Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'b. 1 maj de la table principale
        If Not Me._DataSociete.UnRemove_Societe(p_id_Societe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'd. Mise à jour des meta données associées
        If Not Me._AppMeta.UnRemove_Meta_data_ByCle(p_id_Societe) Then
            Me._ErrorMsg = Me._AppMeta.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'e. commit
        Return g_DataLayer.Commit()

    End Function 'UnRemove_Societe


    ''' <summary>
    ''' Only the previous relation type goes to the trace; the new value goes to the data layer.
    ''' </summary>
    Public Function Update_Type_Relation(ByVal p_idSociete As Integer, ByVal p_IdTypeRelatioNew As Integer, ByVal p_IdTypeRelationOld As Integer) As Boolean
        '------------------------------------------------
        'maj du type de relation
        '
        '------------------------------------------------

        'debut de transaction
        g_DataLayer.BeginTransaction()

        'a. modif trace
        If Not Me._AppModif.Trace_Update(eSchemaTable.crmd_societe, _
                         eLibSocieteInfo.type_relation, p_idSociete, p_IdTypeRelationOld) Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'b. 1 maj de la table principale
        If Not Me._DataSociete.Update_TypeRelation(p_idSociete, p_IdTypeRelatioNew) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'e. commit
        Return g_DataLayer.Commit()

    End Function

    Public Function Update_Code_ERP(ByVal p_idSociete As Integer, ByVal p_CodeERP As String) As Boolean
        '------------------------------------------------
        'maj du code ERP
        '
        '------------------------------------------------

        'debut de transaction
        g_DataLayer.BeginTransaction()

        'a. modif trace
        If Not Me._AppModif.Trace_Update(eSchemaTable.crmd_societe, _
                         eLibSocieteInfo.cod_societe_erp, p_idSociete, "") Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'b. 1 maj de la table principale
        If Not Me._DataSociete.Update_Code_ERP(p_idSociete, p_CodeERP) Then
            g_DataLayer.Rollback()
            Return False
        End If

        'e. commit
        Return g_DataLayer.Commit()

    End Function


    Public Function Get_Lib_Societe(ByVal ds As dsSociete1, ByVal Id_Societe As Integer) As String
        '------------------------------------------------
        'Retourne le libelle d'une société si
        'le tableau de sociétés a été préalablement rempli
        '------------------------------------------------
        Dim oSociete As dsSociete1.crmd_societeRow
        oSociete = ds.crmd_societe.FindByid_societe(Id_Societe)
        ' Returns "" when the id is not in the loaded table.
        If oSociete Is Nothing Then Return ""

        Return oSociete.lib_societe

    End Function

    Public Function Get_Groupe(ByVal ds As dsSociete1, ByVal Id_Societe As Integer) As claStoElement
        '------------------------------------------------
        'Retourne une instance de claStoElement contenant
        'l'Id et le lib du groupe de la société si
        'le tableau de sociétés a été préalablement rempli
        '------------------------------------------------
        Dim Groupe As New claStoElement(0, "")
        Dim oSociete As dsSociete1.crmd_societeRow

        oSociete = ds.crmd_societe.FindByid_societe(Id_Societe)
        If oSociete IsNot Nothing Then
            Groupe = New claStoElement(oSociete.id_groupe, oSociete.lib_groupe)
        End If

        Return Groupe

    End Function 'Get_Groupe

    Public Function Get_Cod_Pays(ByVal ds As dsSociete1, ByVal Id_Societe As Integer) As String
        '------------------------------------------------
        'Retourne le code pays de la société si
        'le tableau de sociétés a été préalablement rempli
        '------------------------------------------------
        Dim oSociete As dsSociete1.crmd_societeRow

        ' An id of 0 or less returns "" without a lookup.
        If Id_Societe <= 0 Then
            Return ""
        End If

        oSociete = ds.crmd_societe.FindByid_societe(Id_Societe)
        If oSociete Is Nothing Then Return ""

        Return oSociete.cod_pays

    End Function

    Public Function Get_Contact_Principal(ByVal id_Societe As Integer) As claStoElement
        '-----------------------
        'recupere l'id et le nom du contact principal de la société
        'retourne un élément vide si la lecture échoue
        '---------------------------------------------------
        Dim oContactPrincipal As claStoElement    'id + libelle du contact
        ' There are three outcomes. A read failure gives (0, ""). A principal contact id of 0
        ' gives (0, contact-zero name). Otherwise the result holds the stored id and name.
        If Me._DataContact.Get_Contact_Principal(id_Societe) Then
            If Me._DataContact.Result_Id = 0 Then
                oContactPrincipal = New claStoElement(0, Me.f_Get_Nom_Contact_Zero)
            Else
                oContactPrincipal = New claStoElement(Me._DataContact.Result_Id, Me._DataContact.Result_Nom_Prenom)
            End If
        Else
            oContactPrincipal = New claStoElement(0, "")
        End If

        Return oContactPrincipal
    End Function

    Public Function Update_Groupe(ByVal p_id_Societe As Integer, ByVal p_id_groupe As Integer) As Boolean
        '------------------------------------------------
        'maj du groupe pour une société
        '
        '------------------------------------------------
        'i. Creer un nouveau DS
        Dim oSociete As dsSociete0.crmd_societeRow
        Dim dssociete As New ReflexClient.StorageArea.dsSociete0
        Dim dsmeta0 As New dsMetaData0
        dssociete.crmd_societe.IdentifyColumns()
        'ii. Remplir les données principales de la société dans dssociete
        Me.Fill_Detail_Societe(dssociete, dsmeta0, p_id_Societe)
        oSociete = dssociete.crmd_societe.FindByid_societe(p_id_Societe)
        If oSociete Is Nothing Then
            Return False
        Else
            oSociete.id_groupe = p_id_groupe
            Return Me.Update_Detail_Societe(dssociete, dsmeta0)
        End If
    End Function 'Update_Groupe


    Public Function GetId_ByCodSocieteERP(ByVal Cod_societe_erp As String) As Integer
        '---Si la société n'a pas été trouvée, la fonction renvoie -1
        If Me._DataSociete.GetId_ByCodSocieteERP(Me._Id_env, Cod_societe_erp) Then
            Return Me._DataSociete.Result_Id
        Else
            Return -1
        End If
    End Function

    Public Function Get_ColumnList() As System.Collections.ArrayList
        Return Me._DataSociete.Get_ColumnList()
    End Function

    '------------------------------------------------
    '           METHODES PRIVEES
    '------------------------------------------------
    Private Sub f_Raz_indicateurs()
        '-------------------------------------
        'efface tous les indicateurs de résultat
        'utile au début des méthodes qui sont susceptibles
        'de les remplir
        '------------------------------------------------------------------------
        Me._ErrorMsg = ""
        Me._TableContactUpdated = False
    End Sub 'f_Raz_indicateurs

    Private Function f_Get_Nom_Contact_Zero() As String
        'Recupère le nom du contact "zero" de l'environnemnt
        If Me._Nom_Contact_Zero.Length = 0 Then
            If Me._DataContact.GetNom_ByIdContact(0) Then
                Me._Nom_Contact_Zero = Me._DataContact.Result_Nom_Prenom
            End If
        End If
        Return Me._Nom_Contact_Zero
    End Function 'f_Get_Nom_Contact_Zero

    Private Function f_Remove_Filiales(ByVal p_id_Societe As Integer) As Boolean
        '--------------------------------------------------------------
        'Supprimer les filiales dépendantes d'une société
        '
        '--------------------------------------------------------------------
        Dim ds As New StorageArea.dsFiliale1

        'Chargement de la liste des filiales de la société
        If Me._DataFiliale Is Nothing Then Me._DataFiliale = New ReflexClient.DataLayer.claDataFiliale(Me._Id_env)
        Me._DataFiliale.Fill_Liste_Filiale(ds, p_id_Societe)

        'Suppression 
        For Each FilRow As dsFiliale1.crmd_filialeRow In ds.crmd_filiale
            ' Each subsidiary is traced before it is removed. The first failure rolls back the
            ' whole transaction, including the company steps, and stops the loop.
            If Not Me._AppModif.Trace_Logical_Remove(eSchemaTable.crmd_filiale, FilRow.id_filiale) Then
                Me._ErrorMsg = Me._AppModif.ErrorMsg
                g_DataLayer.Rollback()
                Return False
            End If
            If Not Me._DataFiliale.Remove_Filiale(FilRow.id_filiale) Then
                g_DataLayer.Rollback()
                Return False
            End If
        Next

        Return True
    End Function


    '--------------------------------------
    'Ensemble des règles de gestion
    '--------------------------------------
    Private Function f_Rule_Lib_Societe(ByVal p_row As dsSociete0.crmd_societeRow) As Boolean
        '----libelle moral contient un nom
        '----sinon mettre un libelle par defaut
        '----renseigner le soundex
        Dim i As Integer
        Dim compteur As Integer = 1
        i = 0
        If p_row.lib_societe.Trim.Length = 0 Then
            ' A blank name is replaced by the localized label plus the first free number. If
            ' "Societé 1" and "Societé 2" exist, the loop stops on "Societé 3", when
            ' GetId_ByLibelle reports id 0. A failed lookup returns False and leaves the last
            ' generated name in the row.
            Do While compteur > 0
                i += 1
                p_row.lib_societe = g_Local.GetText("_#0021", "Societé") & " " & i.ToString
                If Not Me._DataSociete.GetId_ByLibelle(p_row.lib_societe) Then
                    Return False
                End If
                compteur = Me._DataSociete.Result_Id
            Loop
        End If
        ' The soundex is computed with the column's MaxLength as limit. It is recomputed on
        ' every add or update, even when the name did not change.
        p_row.soundex = Me._oSoundex.CalcSpellingSoundex(p_row.lib_societe, p_row.crmd_societeTable.soundexColumn.MaxLength)
        Return True
    End Function

    Private Function f_Rule_Lib_Societe_Unique(ByVal p_row As dsSociete0.crmd_societeRow) As Boolean
        '----libelle unique
        Dim Id_Found As Integer = -1
        If Not Me._DataSociete.GetId_ByLibelle(p_row.lib_societe) Then
            Return False
        Else
            Id_Found = Me._DataSociete.Result_Id
        End If
        ' A found id equal to the row's own id is not a conflict. On creation the id is not
        ' yet drawn by GetNextId, so any existing company with the same name and an id above 0
        ' is rejected.
        If Id_Found > 0 And Not Id_Found = p_row.id_societe Then
            Me._ErrorMsg = g_Local.GetText("_#0022", "La société %1 existe déjà.", p_row.lib_societe)
            Return False
        End If
        Return True
    End Function 'f_Rule_Lib_Societe_Unique

    Private Function f_Rule_Zero_References(ByVal p_Id_Societe As Integer) As Boolean
        '----suppression des dépendances critiques
        'contact
        If Not Me._DataContact.Count_ByIdSociete(p_Id_Societe) Then
            Return False
        End If
        ' A count of exactly 1 gets the singular message. Each check returns at the first
        ' dependency found, so only one message is ever reported.
        If Me._DataContact.Result_Count = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0023", "Il existe 1 contact pour cette société.")
            Return False
        ElseIf Me._DataContact.Result_Count > 0 Then
            Me._ErrorMsg = g_Local.GetText("_#0024", "Il existe %1 contacts pour cette société.", Me._DataContact.Result_Count.ToString)
            Return False
        End If

        'etablissement
        If Me._DataEtablis Is Nothing Then Me._DataEtablis = New ReflexClient.DataLayer.claDataEtablis(Me._Id_env)
        If Not Me._DataEtablis.Count_ByIdSociete(p_Id_Societe) Then
            Return False
        End If
        If Me._DataEtablis.Result_Count = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0025", "Il existe 1 établissement pour cette société.")
            Return False
        ElseIf Me._DataEtablis.Result_Count > 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0026", "Il existe %1 établissements pour cette société.", Me._DataEtablis.Result_Count.ToString)
            Return False
        End If

        'opportunité
        If Me._DataOpport Is Nothing Then Me._DataOpport = New claDataOpport(Me._Id_env)
        If Not Me._DataOpport.Count_ByIdSociete(p_Id_Societe) Then
            Return False
        End If
        If Me._DataOpport.Result_Count = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0055", "Il existe 1 opportunité pour cette société.")
            Return False
        ElseIf Me._DataOpport.Result_Count > 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0056", "Il existe %1 opportunités pour cette société.", Me._DataOpport.Result_Count.ToString)
            Return False
        End If

        'Opport concurrence
        If Me._DataOpportConc Is Nothing Then Me._DataOpportConc = New claDataOpportConc(Me._Id_env)
        If Not Me._DataOpportConc.Count_BySociete(p_Id_Societe) Then
            Return False
        End If
        If Me._DataOpportConc.Result_Count = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0057", "Cette société est en concurrence sur une opportunité.")
            Return False
        ElseIf Me._DataOpportConc.Result_Count > 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0058", "Cette société est en concurrence sur %1 opportunités.", Me._DataOpportConc.Result_Count.ToString)
            Return False
        End If

        'Opport Partenariat
        If Me._DataOpportPart Is Nothing Then Me._DataOpportPart = New claDataOpportPart(Me._Id_env)
        If Not Me._DataOpportPart.Count_BySociete(p_Id_Societe) Then
            Return False
        End If
        If Me._DataOpportPart.Result_Count = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0059", "Cette société est en partenariat sur une opportunité.")
            Return False
        ElseIf Me._DataOpportPart.Result_Count > 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0060", "Cette société est en partenariat sur %1 opportunités.", Me._DataOpportPart.Result_Count.ToString)
            Return False
        End If

        'actions
        If Me._DataAction Is Nothing Then Me._DataAction = New claDataAction(Me._Id_env, eSchemaContexteAction.Societe)
        If Not Me._DataAction.Count_ByIdcle(p_Id_Societe) Then
            Return False
        End If
        If Me._DataAction.Result_Count = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0085", "Il existe 1 Action pour cette société.")
            Return False
        ElseIf Me._DataAction.Result_Count > 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0086", "Il existe %1 Actions pour cette société.", Me._DataAction.Result_Count.ToString)
            Return False
        End If


        Return True
    End Function


    '-----------------------------------------------
    ' FONCTION SPECIFIQUES LISTE PARAMETRABLES
    '-----------------------------------------------
    Public Function ListeParam_Get_table_Groupes() As dsListeConfig.dtListeGroupeDataTable
        '------------------------------------------------------
        'Crée la table contenant les noms des groupes de champs
        '----------------------------------------------------------
        Dim dtTableGroupes As New dsListeConfig.dtListeGroupeDataTable
        Dim drGroupe As dsListeConfig.dtListeGroupeRow

        'b) remplissage
        With dtTableGroupes
            '   groupe 1 : société
            drGroupe = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            ' GroupName is the group key and LongName its localized caption. Position orders
            ' the five groups from 1 to 5.
            drGroupe.GroupName = "G1"
            drGroupe.LongName = g_Local.GetText("_#0249", "Société")
            drGroupe.ParentName = ""
            drGroupe.Position = 1
            .Rows.Add(drGroupe)
            '   groupe 2 : adresse societe 
            drGroupe = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            drGroupe.GroupName = "adr"
            drGroupe.LongName = g_Local.GetText("_#0251", "Adresse")
            drGroupe.ParentName = ""
            drGroupe.Position = 2
            .Rows.Add(drGroupe)
            '   groupe 3 : meta données complémentaires
            drGroupe = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            ' "meta" must match the group name passed to _AppMeta.ListeParam_Get_table_Champs.
            drGroupe.GroupName = "meta"
            drGroupe.LongName = g_Local.GetText("_#0252", "Données complémentaires")
            drGroupe.ParentName = ""
            drGroupe.Position = 3
            .Rows.Add(drGroupe)
            '   groupe 4 : le contact principal
            drGroupe = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            drGroupe.GroupName = "G2"
            drGroupe.LongName = g_Local.GetText("_#0250", "Contact principal")
            drGroupe.ParentName = ""
            drGroupe.Position = 4
            .Rows.Add(drGroupe)
            '   groupe 5 : opportunites
            drGroupe = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            drGroupe.GroupName = "G3"
            drGroupe.LongName = g_Local.GetText("_#0095", "Opportunités")
            drGroupe.ParentName = ""
            drGroupe.Position = 5
            .Rows.Add(drGroupe)
        End With

        Return dtTableGroupes

    End Function


    Public Function ListeParam_Get_table_Champs() As dsListeConfig.dtListeChampDataTable
        '------------------------------------------------------
        'Crée la table contenant les champs de la liste
        '----------------------------------------------------------

        'a) Chargement des champs
        Dim ds As New dsListeConfig
        Dim Filename As String = "listechampsociete_"
        ' The field list is read from xml\listechampsociete_ plus the UI language plus .xml,
        ' under the application's startup folder.
        Dim FilePath As String = System.Windows.Forms.Application.StartupPath & "\xml\" & Filename & g_Local.Language & ".xml"
        ' A missing file shows an error box and returns an empty field table instead of
        ' throwing.
        If Dir(FilePath, FileAttribute.Normal) = "" Then
            MsgBox(g_Local.GetText("_#0248", "Chargement impossible des champs : Le fichier %1 n'existe pas", FilePath), MsgBoxStyle.Critical, "")
            Return ds.dtListeChamp
        End If
        ds.ReadXml(FilePath)
        ds.dtListeChamp.TrimNames()


        'b) élimine les champs de groupe absent de métadata
        Me._AppMeta.ListeParam_Get_table_Champs(ds.dtListeChamp, eSchemaTable.crmd_societe, "meta")

        'retour du résultat
        Return ds.dtListeChamp

    End Function

    Public Sub ListeParam_Init_table_Champs(ByRef p_dt_champs As dsListeConfig.dtListeChampDataTable)
        '------------------------------------------------------
        'positionne les indicateurs de sélection par défaut
        '----------------------------------------------------------
        '
        p_dt_champs.SelectField("lib_societe", 0)
        p_dt_champs.SelectField("lib_groupe", 1)
        p_dt_champs.SelectField("lib_type_relation", 2)
        p_dt_champs.SelectField("lib_commercial", 3)
        p_dt_champs.SelectField("nom_contact", 4)
        p_dt_champs.SelectField("lib_sect_activite", 5)
        p_dt_champs.SelectField("code_postal", 6)
        p_dt_champs.SelectField("ville", 7)
    End Sub
    Public Function ListeParam_Get_SortFieldName() As String()
        '----------------------------------------------------------
        'positionne les criteres de tri par défaut
        '----------------------------------------------------------
        Dim arr(2) As String

        '-----1er tri par ordre alpha sur la societe
        arr(0) = "lib_societe"
        ' Only one sort key is set; the remaining two slots hold "0".
        arr(1) = "0"
        arr(2) = "0"

        Return arr

    End Function

    Public Function ListeParam_Get_BreakFieldName() As String
        '----------------------------------------------------------
        'positionne le critere de rupture par défaut
        '----------------------------------------------------------
        Return "0"

    End Function

    Public Function ListeParam_Get_SelectFieldName() As String()
        '----------------------------------------------------------
        'positionne les champs de sélection par défaut
        '----------------------------------------------------------
        Dim arr() As String

        ' ReDim arr(9) gives ten entries, indexes 0 to 9.
        ReDim arr(9)
        arr(0) = "id_societe"	'exemple "crm_company.company_id"
        ' One entry can name several columns separated by semicolons, here the three
        ' salesperson columns.
        arr(1) = "id_commercial;id_commercial_2;id_commercial_3"	'exemple "crm_company.company_id"
        arr(2) = "id_suivi_affaire"
        arr(3) = "id_categorie"	'exemple "crm_company.id_categorie"
        arr(4) = "id_dern_etat"
        arr(5) = "code_departem_fr"	' Champ Dépt API géo
        arr(6) = "code_region_fr"   'champ region API geo
        arr(7) = "id_sect_geo"  'Champ Secteur geo
        arr(8) = "ville"        ' Ville
        arr(9) = "cod_pays"         ' Code pays


        Return arr

    End Function

    Public Function ListeParam_Get_RowCount(ByVal dt_Champs As ReflexClient.StorageArea.dsListeConfig.dtListeChampDataTable) As Integer
        '-------------------------------------------------------------------------
        'Retourne le nombre de lignes de la table selon les critères donnés
        '-------------------------------------------------------------------------
        'a. appliquer les règles
        Me.f_ListeParam_Parametrer_Data(dt_Champs)
        'b. fill le dataset 
        If Me._DataSociete.Fill_Liste_Parametrable_Societes(Nothing, eDemandeRequeteSQL.renvoyer_Count) Then
            Return Me._DataSociete.Result_Count
        Else
            Return 0
        End If
    End Function
    Public Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet, ByVal dt_Champs As ReflexClient.StorageArea.dsListeConfig.dtListeChampDataTable, ByVal p_Demande_Requete As ReflexClient.StorageArea.eDemandeRequeteSQL)
        '--------------------------------------------------------------
        'remplit le dataset
        '
        '--------------------------------------------------------------
        'Initialise des indicateurs de champs éventuellement calculés
        Dim v_Calcul As Boolean = False
        Dim v_Field_Calculated_Lib_Type_relation As Boolean = False
        Dim v_Field_Calculated_Lib_potentiel As Boolean = False

        v_Field_Calculated_Lib_potentiel = False

        'a. appliquer les règles
        Me.f_ListeParam_Parametrer_Data(dt_Champs)
        'b. fill le dataset 
        Me._DataSociete.Fill_Liste_Parametrable_Societes(ds_Liste, p_Demande_Requete)

        ' Computed label columns are added only for a select request. Every other request kind
        ' returns right after the fill.
        If Not p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Enregistrements Then Exit Sub

        '-------------------------------------------------
        'c. ajout des champs calcules et chargment des iconcalculés
        '-------------------------------------------------
        If dt_Champs.FieldChecked("lib_type_relation") Then
            v_Field_Calculated_Lib_Type_relation = True 'indique qu'un champ calculé nécessite le passage du Ds pour remplissage
            v_Calcul = True
            ds_Liste.Tables(0).Columns.Add("lib_type_relation")
        End If

        If dt_Champs.FieldChecked("lib_potentiel") Then
            v_Field_Calculated_Lib_potentiel = True
            v_Calcul = True
            ds_Liste.Tables(0).Columns.Add("lib_potentiel")
        End If


        If v_Calcul Then
            Dim row As DataRow
            For Each row In ds_Liste.Tables(0).Rows
                If v_Field_Calculated_Lib_Type_relation Then
                    ' id_type_relation is always present because f_ListeParam_Parametrer_Data
                    ' requires it.
                    row("lib_type_relation") = Me._AppCache.LibFix_TypeRelation(CInt(row("id_type_relation")))
                End If
                If v_Field_Calculated_Lib_potentiel Then
                    ' id_potentiel is required only when lib_potentiel is checked, the same
                    ' condition that adds this column.
                    row("lib_potentiel") = Me._AppCache.LibFix_potentiel(CInt(row("id_potentiel")))
                End If

            Next
        End If

    End Sub

    Private Sub f_ListeParam_Parametrer_Data(ByVal dt_Champs As ReflexClient.StorageArea.dsListeConfig.dtListeChampDataTable)
        '-------------------------------------------------------------------------
        'applique les "règles" de génération sql d'un liste paramétrable
        '-------------------------------------------------------------------------
        '
        dt_Champs.RequireField("id_societe")
        dt_Champs.RequireField("annule")

        'add specifique 
        dt_Champs.RequireField("id_type_relation")

        If dt_Champs.FieldChecked("lib_potentiel") Then
            dt_Champs.RequireField("id_potentiel")
        End If
        With Me._DataSociete
            .dt_Champs = dt_Champs
            .ListeParam_Filtre = Me._ListeParam_Filtre

            ' The privilege filter, written with the alias so, is joined to the user filter
            ' with AND.
            SqlTools.addAnd(.ListeParam_Filtre, Me.Get_Filter_Privilege_String("so"))
            .ListeParam_InclureAnnules = Me._ListeParam_InclureAnnules
        End With



    End Sub


    '-------------------------------------------------
    '------------fonction de picker generique -------
    '-------------------------------------------------
    Public Sub Fill_Picker_Generique(ByRef ds As DataSet, ByVal p_Nom_Table As String, ByVal p_Id_Table As Integer, ByVal p_Filtre As String)
        ' ds is replaced by a new DataSet, so the caller must read the result from the ByRef
        ' argument, not from an instance it passed in.
        ds = New DataSet
        Dim da As claDataGenerique
        Dim daGeo As claDataGeo
        Dim daMeta As claDataMeta
        '-------cas specifique
        Select Case p_Nom_Table
            Case "crmp_departem_fr"
                daGeo = New claDataGeo(Me._Id_env)
                daGeo.Fill_Liste_CodeLibelle_Departements(ds)
            Case "crmp_region_fr"
                daGeo = New claDataGeo(Me._Id_env)
                daGeo.Fill_Liste_CodeLibelle_Regions(ds)
            Case "crmp_pays"
                daGeo = New claDataGeo(Me._Id_env)
                daGeo.Fill_Liste_CodeLibelle_Pays(ds)
            Case "crmp_naf"
                Me._AppCache.Fill_Liste_CodeLibelle_Naf(ds)
            Case "crmp_naf_division"
                Me._AppCache.Fill_Liste_CodeLibelle_NafDivision(ds)
            Case "crmp_forme_juridi"
                Me._AppCache.Fill_Liste_CodeLibelle_FormeJuridi(ds)
            Case "libfix_typerelation"
                Me._AppCache.Fill_Liste_CodeLibelle_TypeRelation(ds)
            Case "libfix_potentiel"
                Me._AppCache.Fill_Liste_CodeLibelle_Potentiel(ds)
            Case "crmp_meta_list_elt"
                daMeta = New claDataMeta(Me._Id_env)
                daMeta.Fill_Liste_CodeLibelle(ds, p_Id_Table)
            ' p_Filtre is used only in this generic case and p_Id_Table only for
            ' crmp_meta_list_elt. Both are ignored for the other tables.
            Case Else
                da = New claDataGenerique(Me._Id_env)
                da.Fill_Liste_CodeLibelle(ds, p_Nom_Table, p_Filtre)
        End Select
    End Sub

End Class
