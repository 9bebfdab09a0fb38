' Option Strict Off lets the file use implicit narrowing and late-bound conversions, such as
' joining an integer key into a filter string. The file extends a typed DataSet that holds memos
' and the records they point to. Each memo row can resolve its key against the company, contact,
' opportunity, action, site or group tables, and any target that is missing or marked cancelled is
' hidden. The lookup tables' rows expose typed column properties, and the nullable columns also
' get Is…Null and Set…Null helpers. Rows reach each other through named DataRelations, up from a
' memo to its creator, modifier and category and down again through Get…Rows.
Option Strict Off
Option Explicit On

Partial Public Class dsMemo2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class crmd_memoRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Looks up the company whose id_societe equals this memo's id_cle_table in the
        ''' crmd_societe table of the same dsMemo2. It returns Nothing when no company has that key,
        ''' when the company is flagged annule, or when any step throws. Callers therefore get only
        ''' live rows, but they cannot tell a missing row from a failed lookup.
        ''' </summary>
        Public Function getSociete() As crmd_societeRow
            Try 
                ' The row reaches its sibling tables through its own table's DataSet, cast to
                ' dsMemo2. If the table was detached or belongs to another DataSet type, the cast
                ' throws and the Catch below turns that into Nothing.
                Dim rowP As crmd_societeRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_societe.FindByid_societe(id_cle_table)
                ' OrElse short-circuits, so annule is read only on a row that exists. With a plain
                ' Or, a missing key would raise a null reference, which the Catch would hide as
                ' well.
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                ' Every exception is caught, not only lookup failures, so a DBNull annule on the
                ' found row or a failed cast also ends here as Nothing.
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' Returns every non-cancelled company whose id_groupe equals this memo's id_cle_table. The
        ''' key is read as a group id here, whereas getSociete reads the same key as a company id.
        ''' Which lookup fits depends on what kind of object the memo points to.
        ''' </summary>
        Public Function getSocieteOfGroupe() As crmd_societeRow()
            Try 
                ' The filter is built by joining strings. For id_cle_table = 12 it reads
                ' "id_groupe = 12 AND annule=false". Cancelled companies are removed by the
                ' expression itself rather than by a check afterwards.
                Dim rowP() As crmd_societeRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_societe.Select("id_groupe = " & id_cle_table.ToString & " AND annule=false")
                ' DataTable.Select returns an empty array, not Nothing, when no company matches,
                ' so an empty result means a group with no live members.
                return rowP
            Catch e As Exception
                ' Nothing is returned only when building or running the filter throws. Callers
                ' must check for both Nothing and an empty array.
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' Same lookup and filtering as getSociete, but the key goes against
        ''' crmd_contact.id_contact. A cancelled or unknown contact gives Nothing.
        ''' </summary>
        Public Function getContact() As crmd_contactRow
            Try 
                Dim rowP As crmd_contactRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_contact.FindByid_contact(id_cle_table)
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' Resolves id_cle_table as an opportunity id in crmd_opport_info. Not found, cancelled and
        ''' exception all collapse to Nothing.
        ''' </summary>
        Public Function getOpportunite() As crmd_opport_infoRow
            Try 
                Dim rowP As crmd_opport_infoRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_opport_info.FindByid_opport(id_cle_table)
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' Resolves id_cle_table as an action id in crmd_action. Hidden cases are the same as for
        ''' the other single-row lookups.
        ''' </summary>
        Public Function getAction() As crmd_actionRow
            Try 
                Dim rowP As crmd_actionRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_action.FindByid_action(id_cle_table)
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' Resolves id_cle_table as an establishment id in crmd_etablissement. It returns Nothing
        ''' for unknown or annule rows and on any exception.
        ''' </summary>
        Public Function getEtablissement() As crmd_etablissementRow
            Try 
                Dim rowP As crmd_etablissementRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_etablissement.FindByid_etablissement(id_cle_table)
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' Resolves id_cle_table as a group id in crmd_groupe and returns the group row itself.
        ''' getSocieteOfGroupe returns the companies that belong to that group instead.
        ''' </summary>
        Public Function getGroupe() As crmd_groupeRow
            Try 
                Dim rowP As crmd_groupeRow = CType(Me.tablecrmd_memo.DataSet,dsMemo2).crmd_groupe.FindByid_groupe(id_cle_table)
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                return Nothing
            End Try
        End Function
        
        ''' <summary>
        ''' The getter casts the stored value to String. When the column holds DBNull the cast
        ''' fails, and the InvalidCastException is rethrown as a StrongTypingException that names
        ''' the column. Check Ispremiere_ligneNull first to avoid it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property premiere_ligne() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.premiere_ligneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'premiere_ligne' dans la table 'crmd_memo' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                ' Assigning goes through the DataRow indexer, so column constraints and row-change
                ' events apply. Use Setpremiere_ligneNull to store DBNull, because a typed String
                ' cannot carry it.
                Me(Me.tablecrmd_memo.premiere_ligneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This getter has no Try, so a DBNull in id_user_modif surfaces as a plain
        ''' InvalidCastException rather than a StrongTypingException. No Is/Set…Null pair is
        ''' declared for this column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_modif() As Short
            Get
                Return CType(Me(Me.tablecrmd_memo.id_user_modifColumn),Short)
            End Get
            Set
                Me(Me.tablecrmd_memo.id_user_modifColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' An Integer getter cannot return DBNull, so a null column throws StrongTypingException.
        ''' Test Ispremier_id_docNull before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property premier_id_doc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.premier_id_docColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'premier_id_doc' dans la table 'crmd_memo' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.premier_id_docColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The three filtre_* flags are Booleans backed by nullable columns. Reading one that is
        ''' DBNull throws rather than defaulting to False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_mes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.filtre_mesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_mes' dans la table 'crmd_memo' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.filtre_mesColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull handling as premiere_ligne: a null column throws StrongTypingException, and
        ''' Isobjet_concerneNull tests for it safely.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet_concerne() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.objet_concerneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'objet_concerne' dans la table 'crmd_memo' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.objet_concerneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean, read through the same cast-and-rethrow pattern as filtre_mes.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_equipe() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.filtre_equipeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_equipe' dans la table 'crmd_memo' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.filtre_equipeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean; a DBNull value throws on read, and Isfiltre_tousNull tests for it
        ''' safely.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_tous() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.filtre_tousColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_tous' dans la table 'crmd_memo' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.filtre_tousColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Navigates to the parent user row through the relation named "crmp_user_modif_crmd_memo".
        ''' GetParentRow gives Nothing when no parent row has the matching key. The relation name
        ''' must match the one registered in the DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmp_user_modifRow() As crmp_user_modifRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crmp_user_modif_crmd_memo")),crmp_user_modifRow)
            End Get
            Set
                ' SetParentRow copies the parent's key values into this memo's foreign key
                ' columns, which links the memo to that user.
                Me.SetParentRow(value, Me.Table.ParentRelations("crmp_user_modif_crmd_memo"))
            End Set
        End Property
        
        ''' <summary>
        ''' Same navigation through "crmp_user_crea_crmd_memo", so the creator and modifier links
        ''' are kept apart by relation name and not by table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmp_user_creaRow() As crmp_user_creaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crmp_user_crea_crmd_memo")),crmp_user_creaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("crmp_user_crea_crmd_memo"))
            End Set
        End Property
        
        ''' <summary>
        ''' Reaches the memo's category row through "crmp_categorie_mem_crmd_memo". The result is
        ''' Nothing when the foreign key matches no category.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmp_categorie_memRow() As crmp_categorie_memRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crmp_categorie_mem_crmd_memo")),crmp_categorie_memRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("crmp_categorie_mem_crmd_memo"))
            End Set
        End Property
        
        ''' <summary>
        ''' The Is…Null functions are the safe way to probe a nullable column, because the matching
        ''' typed getters throw on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispremiere_ligneNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.premiere_ligneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpremiere_ligneNull()
            ' Writes Convert.DBNull, which is DBNull.Value. After this call, reading
            ' premiere_ligne throws until a real string is assigned again.
            Me(Me.tablecrmd_memo.premiere_ligneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispremier_id_docNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.premier_id_docColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpremier_id_docNull()
            ' Clears the document id; premier_id_doc then throws on read while
            ' Ispremier_id_docNull returns True.
            Me(Me.tablecrmd_memo.premier_id_docColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_mesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.filtre_mesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_mesNull()
            ' Marks filtre_mes as unknown, which is a third state distinct from True and False.
            Me(Me.tablecrmd_memo.filtre_mesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobjet_concerneNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.objet_concerneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobjet_concerneNull()
            ' Stores DBNull in objet_concerne; Isobjet_concerneNull reports True afterwards.
            Me(Me.tablecrmd_memo.objet_concerneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_equipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.filtre_equipeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_equipeNull()
            ' Stores DBNull in filtre_equipe; reading the Boolean property then throws.
            Me(Me.tablecrmd_memo.filtre_equipeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_tousNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.filtre_tousColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_tousNull()
            ' Stores DBNull in filtre_tous; Isfiltre_tousNull reports True afterwards.
            Me(Me.tablecrmd_memo.filtre_tousColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_user_creaRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed handle to the owning table, cached once in the constructor so that column
        ''' accessors avoid casting Me.Table on every read.
        ''' </summary>
        Private tablecrmp_user_crea As crmp_user_creaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast assumes the builder belongs to a crmp_user_creaDataTable and fails at
            ' construction for any other table.
            Me.tablecrmp_user_crea = CType(Me.Table,crmp_user_creaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user() As Short
            Get
                ' id_user has no Null guard, so DBNull here raises InvalidCastException directly.
                Return CType(Me(Me.tablecrmp_user_crea.id_userColumn),Short)
            End Get
            Set
                Me(Me.tablecrmp_user_crea.id_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_prenom_user() As String
            Get
                Try 
                    ' A DBNull name is rethrown as StrongTypingException; Isnom_prenom_userNull is
                    ' the check to use before reading.
                    Return CType(Me(Me.tablecrmp_user_crea.nom_prenom_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_prenom_user' dans la table 'crmp_user_crea' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_user_crea.nom_prenom_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_prenom_userNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user_crea.nom_prenom_userColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_prenom_userNull()
            Me(Me.tablecrmp_user_crea.nom_prenom_userColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns the memos created by this user, found through the child relation
        ''' "crmp_user_crea_crmd_memo".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmd_memoRows() As crmd_memoRow()
            If (Me.Table.ChildRelations("crmp_user_crea_crmd_memo") Is Nothing) Then
                ' When the relation is not registered on this table, the result is a zero-length
                ' array (upper bound -1) rather than Nothing, so callers can loop over it without
                ' a null check.
                Return New crmd_memoRow(-1) {}
            Else
                ' GetChildRows returns DataRow(), which is cast to the typed array. It includes
                ' only memos whose creator key matches this user's key.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("crmp_user_crea_crmd_memo")),crmd_memoRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_categorie_memRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table for category rows; it is set once by the constructor below.
        ''' </summary>
        Private tablecrmp_categorie_mem As crmp_categorie_memDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails unless the row is built by a crmp_categorie_memDataTable.
            Me.tablecrmp_categorie_mem = CType(Me.Table,crmp_categorie_memDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_categorie_memo() As Integer
            Get
                ' The category key is read without a Null guard, so a DBNull raises
                ' InvalidCastException.
                Return CType(Me(Me.tablecrmp_categorie_mem.id_categorie_memoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_categorie_mem.id_categorie_memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_categorie_memo() As String
            Get
                ' lib_categorie_memo has no DBNull handling and no Is…Null helper, so a null label
                ' raises InvalidCastException on read.
                Return CType(Me(Me.tablecrmp_categorie_mem.lib_categorie_memoColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_categorie_mem.lib_categorie_memoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lists the memos filed under this category through "crmp_categorie_mem_crmd_memo". It
        ''' returns an empty array when that relation is missing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmd_memoRows() As crmd_memoRow()
            If (Me.Table.ChildRelations("crmp_categorie_mem_crmd_memo") Is Nothing) Then
                Return New crmd_memoRow(-1) {}
            Else
                ' Me.GetChildRows here and MyBase.GetChildRows in the sibling classes call the
                ' same DataRow method, because this class declares no GetChildRows of its own.
                Return CType(Me.GetChildRows(Me.Table.ChildRelations("crmp_categorie_mem_crmd_memo")),crmd_memoRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_user_modifRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table for the modifying-user rows, kept separate from the creator table
        ''' even though the columns are the same.
        ''' </summary>
        Private tablecrmp_user_modif As crmp_user_modifDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails unless the row is built by a crmp_user_modifDataTable.
            Me.tablecrmp_user_modif = CType(Me.Table,crmp_user_modifDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user() As Short
            Get
                ' No Null guard; a DBNull id_user raises InvalidCastException.
                Return CType(Me(Me.tablecrmp_user_modif.id_userColumn),Short)
            End Get
            Set
                Me(Me.tablecrmp_user_modif.id_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_prenom_user() As String
            Get
                Try 
                    ' A null name is rethrown as StrongTypingException; probe
                    ' Isnom_prenom_userNull first.
                    Return CType(Me(Me.tablecrmp_user_modif.nom_prenom_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_prenom_user' dans la table 'crmp_user_modif' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_user_modif.nom_prenom_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_prenom_userNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user_modif.nom_prenom_userColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_prenom_userNull()
            ' Writes DBNull.Value; the nom_prenom_user getter then throws until a name is set.
            Me(Me.tablecrmp_user_modif.nom_prenom_userColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns the memos last modified by this user through "crmp_user_modif_crmd_memo". A memo
        ''' can appear both here and under its creator's Getcrmd_memoRows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmd_memoRows() As crmd_memoRow()
            If (Me.Table.ChildRelations("crmp_user_modif_crmd_memo") Is Nothing) Then
                ' A missing relation gives a zero-length array, matching the creator and category
                ' variants.
                Return New crmd_memoRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("crmp_user_modif_crmd_memo")),crmd_memoRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_societeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed company table, used by every column accessor of this row.
        ''' </summary>
        Private tablecrmd_societe As crmd_societeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_societe = CType(Me.Table,crmd_societeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                ' annule is read by every lookup that returns companies. A DBNull here makes those
                ' lookups throw inside their Try, and they then return Nothing.
                Return CType(Me(Me.tablecrmd_societe.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_societe.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                ' lib_societe has no DBNull guard, so a null company label raises
                ' InvalidCastException.
                Return CType(Me(Me.tablecrmd_societe.lib_societeColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                ' The three commercial ids, the follow-up id and id_groupe are read without Null
                ' guards, so DBNull in any of them raises InvalidCastException.
                Return CType(Me(Me.tablecrmd_societe.id_commercialColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_2() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_commercial_2Column),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercial_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_3() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_commercial_3Column),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercial_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_suivi_affaire() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_suivi_affaireColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_suivi_affaireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                ' Matched by the "id_groupe = n" filter in crmd_memoRow.getSocieteOfGroupe.
                Return CType(Me(Me.tablecrmd_societe.id_groupeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_groupeColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_infoRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed opportunity table; its DataSet is also the route getSociete uses to reach
        ''' crmd_societe.
        ''' </summary>
        Private tablecrmd_opport_info As crmd_opport_infoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_opport_info = CType(Me.Table,crmd_opport_infoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_opportColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                ' Checked by crmd_memoRow.getOpportunite, where a True value hides the
                ' opportunity.
                Return CType(Me(Me.tablecrmd_opport_info.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet() As String
            Get
                Return CType(Me(Me.tablecrmd_opport_info.objetColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.objetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                ' The key used by getSociete below. It is read without a Null guard, so a DBNull
                ' fails inside that Try and gives Nothing.
                Return CType(Me(Me.tablecrmd_opport_info.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_commercialColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_commercialColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Resolves this opportunity's own id_societe, not a memo key, to a live company. It
        ''' returns Nothing when the company is missing or annule, or when anything throws.
        ''' </summary>
        Public Function getSociete() As crmd_societeRow
            Try 
                Dim rowP As crmd_societeRow = CType(Me.tablecrmd_opport_info.DataSet,dsMemo2).crmd_societe.FindByid_societe(id_societe)
                If rowP Is Nothing OrElse rowP.annule Then
                    return Nothing
                End If
                return rowP
            Catch e As Exception
                return Nothing
            End Try
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmd_actionRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed action table. The class is Partial, so more members can be declared
        ''' elsewhere for the same row type.
        ''' </summary>
        Private tablecrmd_action As crmd_actionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_action = CType(Me.Table,crmd_actionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_action() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_actionColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                ' Checked by crmd_memoRow.getAction, where True hides the action.
                Return CType(Me(Me.tablecrmd_action.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_action.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet() As String
            Get
                Return CType(Me(Me.tablecrmd_action.objetColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_action.objetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_action() As Integer
            Get
                Try 
                    ' The three user ids of an action are nullable Integers. Reading one that is
                    ' DBNull throws StrongTypingException, while id_societe and objet above have
                    ' no such wrapper.
                    Return CType(Me(Me.tablecrmd_action.id_user_actionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_action' dans la table 'crmd_action' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_user_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_cloture() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.id_user_clotureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_cloture' dans la table 'crmd_action' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_user_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_creation() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.id_user_creationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_creation' dans la table 'crmd_action' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_user_creationColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Safe probe for id_user_action before reading the Integer property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_user_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_actionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_user_actionNull()
            ' Stores DBNull in id_user_action, so the Integer getter throws until a value is
            ' assigned.
            Me(Me.tablecrmd_action.id_user_actionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_user_clotureNull() As Boolean
            ' Safe probe for id_user_cloture; a True result means the typed getter would throw.
            Return Me.IsNull(Me.tablecrmd_action.id_user_clotureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_user_clotureNull()
            ' Stores DBNull in id_user_cloture. No Set…Null helper exists here for
            ' id_user_creation, so that column can be nulled only through the DataRow indexer.
            Me(Me.tablecrmd_action.id_user_clotureColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
