' Application-layer access to geography reference data: countries, geographic sectors and French
' communes, departments and regions, plus lookups by postal code. Each list DataSet is loaded
' through claDataGenerique on first use, sorted by num_ordre, and cached until Refresh reloads the
' ones already loaded. Setting Cod_pays or Id_Sect_Geo resolves the matching label from those
' cached lists at once. Postal-code lookups go through claDataGeo and copy its department, region
' and neighbour results into this object's fields. Both data objects are built for the same
' environment id in the constructor.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel

' Classe de couche application pour : la géographie --------------------------------------------
Public Class claAppGeo

    Private _DataGeo As claDataGeo
    Private _DataGenerique As claDataGenerique

    Private _cod_pays As String = "0"
    Private _lib_pays As String = ""
    Private _id_sect_geo As Integer = 0
    Private _lib_sect_geo As String = ""

    Private _est_pays_fr As Boolean = False
    ''' <summary>
    ''' "0" and empty labels are the no-result state; Clear_DepartementRegion resets these fields to
    ''' exactly these values.
    ''' </summary>
    Private _cod_departem_fr As String = "0"
    Private _lib_departem_fr As String = ""
    Private _cod_region_fr As String = "0"
    Private _lib_region_fr As String = ""
    Private _Cod_departem_voisins As New ArrayList

    Private _ds_SectGeo As dsSectGeo0
    Private _ds_Pays As dsPays0
    Private _ds_CommuneFr As dsCommuneFr0
    Private _ds_DepartemFr As dsDepartemFr0
    Private _ds_RegionFr As dsRegionFr0

    Private _Id_env As Integer

    Private _VoirAnnules As Boolean = False

    Public Sub New(ByVal p_Id_env As Integer)
        Me._Id_env = p_Id_env
        _DataGeo = New claDataGeo(p_Id_env)
        _DataGenerique = New claDataGenerique(p_Id_env)
    End Sub

    Public Property VoirAnnules() As Boolean
        Get
            Return Me._VoirAnnules
        End Get
        Set(ByVal Value As Boolean)
            Me._VoirAnnules = Value
            ' Forwarded to claDataGenerique so lists loaded from now on follow the setting; lists
            ' already cached keep their rows until Refresh.
            Me._DataGenerique.VoirAnnules = Value
        End Set
    End Property


    Public ReadOnly Property Est_pays_fr() As Boolean
        Get
            Return _est_pays_fr
        End Get
    End Property

    Public ReadOnly Property Cod_departem_fr() As String
        Get
            Return _cod_departem_fr
        End Get
    End Property

    Public ReadOnly Property Lib_departem_fr() As String
        Get
            Return _lib_departem_fr
        End Get
    End Property

    Public ReadOnly Property Cod_region_fr() As String
        Get
            Return _cod_region_fr
        End Get
    End Property

    Public ReadOnly Property Lib_region_fr() As String
        Get
            Return _lib_region_fr
        End Get
    End Property

    ' Liste des codes départements FR qui sont limitrophes ------------------------------------------
    Public ReadOnly Property Cod_departement_voisins() As ArrayList
        Get
            Return Me._Cod_departem_voisins
        End Get
    End Property

    Public Property Cod_pays() As String
        Get
            Return _cod_pays
        End Get
        Set(ByVal new_value As String)
            ' Setting a code also recomputes the label and the French flag; Est_pays_fr depends
            ' only on the code, even when the label lookup fails.
            _cod_pays = new_value
            _lib_pays = Me.f_Get_Lib_Pays(new_value)
            _est_pays_fr = Me.EstUnPaysFrancais(new_value)
        End Set
    End Property

    Public ReadOnly Property Lib_pays() As String
        Get
            Return Me._lib_pays
        End Get
    End Property

    Public ReadOnly Property Lib_Sect_geo() As String
        Get
            Return Me._lib_sect_geo
        End Get
    End Property

    Public Property Id_Sect_Geo() As Integer
        Get
            Return Me._id_sect_geo
        End Get
        Set(ByVal Value As Integer)
            Me._id_sect_geo = Value
            ' The label is looked up at once, loading the sector list if needed; an id not in the
            ' list gives the error text.
            Me._lib_sect_geo = Me.Get_Lib_SectGeo(Value)
        End Set
    End Property

    Public ReadOnly Property ds_SectGeo() As dsSectGeo0
        Get
            ' Lazy load: the query runs on the first read only, and the same instance is returned
            ' until Refresh replaces it.
            If _ds_SectGeo Is Nothing Then
                _ds_SectGeo = New dsSectGeo0
                f_Fill_Liste_Generique(_ds_SectGeo)
            End If
            Return _ds_SectGeo
        End Get
    End Property

    Public ReadOnly Property ds_Pays() As dsPays0
        Get
            If _ds_Pays Is Nothing Then
                _ds_Pays = New dsPays0
                f_Fill_Liste_Generique(_ds_Pays)
            End If
            Return _ds_Pays
        End Get
    End Property

    Public ReadOnly Property ds_RegionFr() As dsRegionFr0
        Get
            If _ds_RegionFr Is Nothing Then
                _ds_RegionFr = New dsRegionFr0
                f_Fill_Liste_Generique(_ds_RegionFr)
            End If
            Return _ds_RegionFr
        End Get
    End Property

    Public ReadOnly Property ds_departemFr() As dsDepartemFr0
        Get
            If _ds_DepartemFr Is Nothing Then
                _ds_DepartemFr = New dsDepartemFr0
                f_Fill_Liste_Generique(_ds_DepartemFr)
            End If
            Return _ds_DepartemFr
        End Get
    End Property

    Public ReadOnly Property ds_CommuneFr() As dsCommuneFr0
        Get
            If _ds_CommuneFr Is Nothing Then
                _ds_CommuneFr = New dsCommuneFr0
                f_Fill_Liste_Generique(_ds_CommuneFr)
            End If
            Return _ds_CommuneFr
        End Get
    End Property

    ' Chargement de listes génériques ---------------------------------------------------------------
    Private Sub f_Fill_Liste_Generique(ByVal ds As DataSet)

        ' Clearing first allows reuse on a DataSet that already has rows; the num_ordre ordering
        ' is added after the adapter is initialised and before the fill.
        ds.Clear()
        With _DataGenerique
            .Initialiser_Adapter_Liste(ds, ds.Tables(0).TableName)
            .Ajouter_Orderby_Adapter_Liste(ds, "num_ordre")
            .Fill_Liste(ds)
        End With
    End Sub

    ' Accès aux libellés des listes génériques ------------------------------------------------------

    Private Function f_Get_Lib_Pays(ByVal Cod_Pays As String) As String

        ' Loads the country list on demand so the Cod_pays setter works even if ds_Pays was never
        ' read.
        If _ds_Pays Is Nothing Then
            _ds_Pays = New dsPays0
            f_Fill_Liste_Generique(_ds_Pays)
        End If

        Dim Row As dsPays0.crmp_paysRow
        Row = _ds_Pays.crmp_pays.FindBycod_pays(Cod_Pays)
        If Row Is Nothing Then
            ' A code absent from the list does not raise; the error marker text becomes the label.
            Return "* Critical Error *"
        Else
            Return Row.lib_pays
        End If
    End Function

    Public Shared Function EstUnPaysFrancais(ByVal p_Cod_Pays As String) As Boolean
        ' Only these four exact codes count as French; every other value returns False.
        Select Case p_Cod_Pays
            Case "FR", "MQ", "GP", "GF"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub Refresh()
        ' Only lists already loaded are reloaded, each into a new DataSet instance, so references
        ' obtained earlier from the ds_ properties keep the old rows.
        If Not _ds_Pays Is Nothing Then
            _ds_Pays = New dsPays0
            f_Fill_Liste_Generique(_ds_Pays)
        End If

        If Not _ds_SectGeo Is Nothing Then
            _ds_SectGeo = New dsSectGeo0
            f_Fill_Liste_Generique(_ds_SectGeo)
        End If

        If Not _ds_RegionFr Is Nothing Then
            _ds_RegionFr = New dsRegionFr0
            f_Fill_Liste_Generique(_ds_RegionFr)
        End If

        If Not _ds_DepartemFr Is Nothing Then
            _ds_DepartemFr = New dsDepartemFr0
            f_Fill_Liste_Generique(_ds_DepartemFr)
        End If

        If Not _ds_CommuneFr Is Nothing Then
            _ds_CommuneFr = New dsCommuneFr0
            f_Fill_Liste_Generique(_ds_CommuneFr)
        End If

    End Sub

    Public Function Get_Dataset(ByVal Id_Table As eSchemaTable) As DataSet

        ' Returns the same lazily loaded DataSets as the properties; any other table id gives
        ' Nothing.
        Select Case Id_Table
            Case eSchemaTable.crmp_pays
                Return Me.ds_Pays
            Case eSchemaTable.crmp_sect_geo
                Return Me.ds_SectGeo
            Case eSchemaTable.crmp_commune_fr
                Return Me.ds_CommuneFr
            Case eSchemaTable.crmp_departem_fr
                Return Me.ds_departemFr
            Case eSchemaTable.crmp_region_fr
                Return Me.ds_RegionFr
            Case Else
                Return Nothing
        End Select
    End Function

    ' Accès aux informations provenant de crmp_commune (France) ------------------------------------

    Public Sub Clear_DepartementRegion()

        ' Restores the values the fields start with, so callers can test for "0" after a failed
        ' lookup.
        _cod_departem_fr = "0"
        _lib_departem_fr = ""
        _cod_region_fr = "0"
        _lib_region_fr = ""
        _Cod_departem_voisins.Clear()
    End Sub

    Public Function Get_DepartementRegion(ByVal p_Code_Postal As String) As Boolean
        Dim oDataGeo As claDataGeo = _DataGeo
        ' On success the four values and the neighbour list come from claDataGeo; on failure every
        ' field is reset, so values from an earlier postal code never remain.
        If oDataGeo.Get_DepartementRegion(p_Code_Postal) Then

            _cod_departem_fr = oDataGeo.Cod_departement_fr
            _lib_departem_fr = oDataGeo.Lib_departement_fr
            _cod_region_fr = oDataGeo.Cod_region_fr
            _lib_region_fr = oDataGeo.Lib_region_fr
            _Cod_departem_voisins = oDataGeo.Cod_departement_voisins
            'des objets du datalayer sont passés par référence et non par valeur 
            Return True
        Else
            Me.Clear_DepartementRegion()
            Return False
        End If

    End Function

    Public Function Get_DepartementsVoisins(ByVal p_Code_Postal As String) As Boolean

        Dim oDataGeo As claDataGeo = _DataGeo
        ' Only the neighbour list changes here; the department and region fields keep their
        ' previous values.
        If oDataGeo.Get_DepartementsVoisins(p_Code_Postal) Then
            _Cod_departem_voisins = oDataGeo.Cod_departement_voisins
            Return True
        Else
            ' On failure the current list is emptied in place rather than replaced.
            _Cod_departem_voisins.Clear()
            Return False
        End If

    End Function

    Public ReadOnly Property Cod_Commune() As String
        Get
            If _ds_CommuneFr Is Nothing Then
                _ds_CommuneFr = New dsCommuneFr0
                f_Fill_Liste_Generique(_ds_CommuneFr)
            End If


        End Get
    End Property

    Public Function Get_Lib_SectGeo(ByVal Id_SectGeo As Integer) As String

        If _ds_SectGeo Is Nothing Then
            _ds_SectGeo = New dsSectGeo0
            f_Fill_Liste_Generique(_ds_SectGeo)
        End If


        Dim Row As dsSectGeo0.crmp_sect_geoRow
        Row = _ds_SectGeo.crmp_sect_geo.FindByid_sect_geo(Id_SectGeo)
        If Row Is Nothing Then
            Return "* Critical Error *"
        Else
            Return Row.lib_sect_geo
        End If
    End Function

    Public Function Existe_Pays(ByVal code_pays As String) As Boolean
        ' Asks claDataGeo directly instead of the cached country list.
        Return _DataGeo.Existe_Pays(code_pays)
    End Function

    ' Accès aux informations provenant de crmp_commune_fr -------------------------------------------

    Public Sub Fill_Liste_Communes_ByCode_Postal(ByVal ds As dsCommuneFr1, ByVal p_Code_Postal As String)
        ' Clearing ds first makes each search replace the previous results instead of adding to
        ' them.
        ds.Clear()
        _DataGeo.Fill_Liste_Communes_ByCodePostal(ds, p_Code_Postal)
    End Sub

    Public Sub Fill_Liste_Communes_ByVille(ByVal ds As dsCommuneFr1, ByVal p_Ville As String)
        ds.Clear()
        _DataGeo.Fill_Liste_Communes_ByVille(ds, p_Ville)
    End Sub

    Public Sub Fill_Liste_Communes_ByDepartement_Ville(ByVal ds As dsCommuneFr1, ByVal p_Code_Postal As String, ByVal p_Ville As String)
        ds.Clear()
        ' Filters by both postal code and town through claDataGeo.
        _DataGeo.Fill_Liste_Communes_ByCode_Postal_Ville(ds, p_Code_Postal, p_Ville)
    End Sub

    ' Gestion de la version des données commune_fr --------------------------------------------------
    Public Sub Increment_Version_Communes(ByVal p_Majeure As Boolean)
        ' The stored version is split on the dot into a major part at index 0 and a minor part at
        ' index 1, with "1.0" passed as the default.
        Dim TabVersion As String() = g_DataLayer.ReadRegistry("version_data_commune_fr", "1.0").Split(".")
        ' p_Majeure selects index 0, otherwise index 1: from "1.4", a major bump gives "2.4" and a
        ' minor bump gives "1.5"; the other part is left as it is.
        Dim Mineure_Majeure As Integer = CType(IIf(p_Majeure, 0, 1), Integer)

        ' Val reads the leading number of the chosen part, and that number plus one is stored back
        ' as text.
        TabVersion(Mineure_Majeure) = Val(TabVersion(Mineure_Majeure)) + 1

        Dim Version As String = TabVersion(0) + "." + TabVersion(1)
        g_DataLayer.WriteRegistry("version_data_commune_fr", Version)
    End Sub


End Class
