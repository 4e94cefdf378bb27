' Defines a certificate lookup entity stored in MST_TBL_Sertifikat, built on CSLA: an editable
' Sertifikat, a read-only SertifikatInfo row and a read-only SertifikatList of them. Static
' factory methods pass Criteria objects through the CSLA DataPortal, which routes each call to the
' matching DataPortal_ method. Every data method checks getMode and sends the same SQL text either
' to SQL Server or through OleDb, using the shared connRealEstate6 connection string. Inserts take
' their new Id from the current maximum Id plus one. UseOnProperty and Exists query the database
' directly so callers can test references and existence without loading objects.
Imports Csla
Imports Csla.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' Editable single row of MST_TBL_Sertifikat; instances come from the factory methods, and Save
''' decides between insert, update and delete from the CSLA new/deleted/dirty state.
''' </summary>
<Serializable()> _
Public Class Sertifikat
    Inherits BusinessBase(Of Sertifikat)

#Region " Business Methods "

    ''' <summary>
    ''' Starts at -1 until Create copies the criteria Id, Fetch reads the stored row, or Insert
    ''' assigns max(Id)+1.
    ''' </summary>
    Private mId As Long = -1

    ''' <summary>
    ''' Starts as an empty string, so Equals in the setter can be called on a new object without a
    ''' null check.
    ''' </summary>
    Private mSertifikat As String = String.Empty

    ''' <summary>
    ''' Arguments mark Id as primary key and identity for designers and data binding; it has no
    ''' public setter because only the data methods assign it.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        Get
            ' Passing True makes a denied read throw instead of returning False.
            CanReadProperty(True)
            Return mId
        End Get
    End Property
  
    Public Property Sertifikat() As String
        Get
            CanReadProperty(True)
            Return mSertifikat
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)
            ' Assigning the value already held does nothing, so setting "A" onto "A" leaves
            ' IsDirty unchanged and raises no change notification.
            If Not mSertifikat.Equals(Value) Then
                mSertifikat = Value
                PropertyHasChanged()
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return MyBase.IsValid
        End Get
    End Property

    Public Overrides ReadOnly Property IsDirty() As Boolean
        Get
            Return MyBase.IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Gives CSLA the row Id as this object's identity.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

#End Region

#Region " Validation Rules "

    ''' <summary>
    ''' No rules are registered, so the CheckRules call in DataPortal_Create finds nothing to break
    ''' and new objects start valid.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()

    End Sub


#End Region

#Region " Authorization Rules "

    Protected Overrides Sub AddAuthorizationRules()

    End Sub

    ''' <summary>
    ''' The four Can*Object checks return True unconditionally and do not consult any user or role.
    ''' </summary>
    Public Shared Function CanAddObject() As Boolean

        Return True

    End Function

    Public Shared Function CanGetObject() As Boolean

        Return True

    End Function

    Public Shared Function CanEditObject() As Boolean

        Return True

    End Function

    Public Shared Function CanDeleteObject() As Boolean

        Return True

    End Function

#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' Creates a new object with Id 0; that Id does not survive saving, because DataPortal_Insert
    ''' replaces it.
    ''' </summary>
    Public Shared Function NewSertifikat() As Sertifikat

        Return DataPortal.Create(Of Sertifikat)(New Criteria(0))

    End Function

    ''' <summary>
    ''' The given Id is only held until insert, where GetSertifikatID overwrites it with max(Id)+1.
    ''' </summary>
    Public Shared Function NewSertifikat(ByVal Id As Long) As Sertifikat

        Return DataPortal.Create(Of Sertifikat)(New Criteria(Id))

    End Function

    ''' <summary>
    ''' Loads by primary key; throws through DataPortal_Fetch when no row has that Id.
    ''' </summary>
    Public Shared Function GetSertifikat(ByVal Id As Long) As Sertifikat

        Return DataPortal.Fetch(Of Sertifikat)(New Criteria(Id))

    End Function

    ''' <summary>
    ''' Loads by certificate text instead of Id; the Criteria built here keeps Id at -1 and carries
    ''' the CriteriaInfo, which is what switches the fetch query.
    ''' </summary>
    Public Shared Function GetSertifikat(ByVal CriteriaInfo As CriteriaInfo) As Sertifikat

        Return DataPortal.Fetch(Of Sertifikat)(New Criteria(CriteriaInfo))

    End Function

    ''' <summary>
    ''' Deletes straight from the database without loading the object first.
    ''' </summary>
    Public Shared Sub DeleteSertifikat(ByVal Id As Long)

        DataPortal.Delete(New Criteria(Id))

    End Sub

    ''' <summary>
    ''' Returns the object produced by the base Save; callers should keep using the returned
    ''' instance rather than the one they called Save on.
    ''' </summary>
    Public Overrides Function Save() As Sertifikat

        Return MyBase.Save()

    End Function

    Public Sub New()
    End Sub

    ''' <summary>
    ''' RunLocal keeps creation on the client, since it only copies the Id and touches no database.
    ''' </summary>
    <RunLocal()> _
    Private Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id

        ' Runs with no rules registered, so it changes nothing today but keeps validity consistent
        ' if rules are added later.
        ValidationRules.CheckRules()

    End Sub

    ''' <summary>
    ''' If no row matches, the fetch throws instead of producing an empty object.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' Default query looks up by Id; the next line replaces it with a lookup by certificate
        ' text when a CriteriaInfo was given.
        Dim cmdText As String = "SELECT * FROM MST_TBL_Sertifikat WHERE ID=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then cmdText = "SELECT * FROM MST_TBL_Sertifikat WHERE Sertifikat=@Sertifikat"

        ' The SQL Server and OleDb branches are identical apart from the connection and command
        ' types.
        If getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cmd As SqlCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        ' The parameter added must match the query chosen above: @Sertifikat for
                        ' the text lookup, @Id otherwise.
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@Sertifikat", Criteria.CriteriaInfo.Sertifikat)

                        Else

                            .Parameters.AddWithValue("@Id", Criteria.Id)

                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            ' A missing row becomes a DataException; when several rows share the
                            ' same text, only the first returned row is read.
                            If Not dr.Read() Then Throw New DataException("Sertifikat not found")
                            With dr
                                ' Overwrites the criteria Id, so a fetch by text ends up holding
                                ' the stored row's real Id.
                                mId = .Item("Id")
                                mSertifikat = .GetString("Sertifikat")
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else

            ' OleDb branch mirrors the SQL Server branch above, with the same query text and
            ' parameter choice.
            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@Sertifikat", Criteria.CriteriaInfo.Sertifikat)

                        Else

                            .Parameters.AddWithValue("@Id", Criteria.Id)

                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Sertifikat not found")
                            With dr
                                mId = .Item("Id")
                                mSertifikat = .GetString("Sertifikat")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' TransactionScope wraps the Id lookup and the insert in one System.Transactions transaction.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_Insert()

        ' Id is written explicitly, so the table's Id values come from GetSertifikatID rather than
        ' the database.
        Dim cmdText As String = "INSERT INTO MST_TBL_Sertifikat (Id,Sertifikat) values (@Id,@Sertifikat)"

        ' Must run before the parameters are added, because it sets mId; with max(Id)=7 the row is
        ' inserted as 8.
        GetSertifikatID()
        If getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cmd As SqlCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Sertifikat", mSertifikat)

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else

            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        ' OleDb binds parameters by position, not by name, so they are added in
                        ' the order they appear in the SQL: Id, then Sertifikat.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Sertifikat", mSertifikat)

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub

    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_Update()

        ' Only the text column changes; Id is the key and is never updated.
        Dim cmdText As String = "UPDATE MST_TBL_Sertifikat SET Sertifikat=@Sertifikat WHERE Id=@Id"


        If getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()

                ' The connection is opened before this check, but no command runs when nothing has
                ' changed.
                If Me.IsDirty Then

                    Using cmd As SqlCommand = cn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = cmdText

                            .Parameters.AddWithValue("@Sertifikat", mSertifikat)
                            .Parameters.AddWithValue("@Id", mId)

                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else

            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()

                If Me.IsDirty Then
                    Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = cmdText

                            ' Added in SQL order (Sertifikat first, Id second), which matters for
                            ' OleDb's positional binding.
                            .Parameters.AddWithValue("@Sertifikat", mSertifikat)
                            .Parameters.AddWithValue("@Id", mId)

                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Runs when Save is called on an object marked for deletion; it reuses the Criteria-based
    ''' delete with this object's Id.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_DeleteSelf()

        DataPortal_Delete(New Criteria(mId))

    End Sub

    ''' <summary>
    ''' Deletes by Id; reached from DeleteSertifikat through the DataPortal and from
    ''' DataPortal_DeleteSelf.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)

        Dim cmdText As String
        cmdText = "DELETE FROM MST_TBL_Sertifikat Where Id =@id"

        
        If getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cmd As SqlCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@Sertifikat", Criteria.CriteriaInfo.Sertifikat)

                        Else
                            ' Binds the Id; Criteria built from an Id always take this path
                            ' because their CriteriaInfo is Nothing.
                            .Parameters.AddWithValue("@Id", Criteria.Id)

                        End If

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@Sertifikat", Criteria.CriteriaInfo.Sertifikat)

                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)

                        End If

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub

#End Region

#Region " Exists Command "

    ''' <summary>
    ''' Checks for a row with this Id through the DataPortal without loading or creating a
    ''' Sertifikat.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean

        Dim result As ExistsCommand = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return result.Exists

    End Function

    ''' <summary>
    ''' CSLA command object: the constructor stores the Id, DataPortal_Execute runs the query, and
    ''' the caller reads Exists from the returned instance.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase

        Private mId As Long = -1
        Private mExists As Boolean = False

        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        Public Sub New(ByVal Id As Long)
            mId = Id
        End Sub

        ''' <summary>
        ''' Sets mExists from the first matching Id; no row makes ExecuteScalar return Nothing,
        ''' which Convert turns into 0, so the result is False.
        ''' </summary>
        Protected Overrides Sub DataPortal_Execute()


            Dim cmdText As String = "SELECT Id FROM MST_TBL_Sertifikat WHERE Id = @Id"
            If getMode = DatabaseMode.sqlserver Then


                Using cn As New SqlConnection(connRealEstate6)
                    cn.Open()
                    Using cmd As SqlCommand = cn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = cmdText
                            .Parameters.AddWithValue("@Id", mId)
                            ' The returned value is the matching Id, so Id 12 gives 12 and the
                            ' test below is True.
                            Dim result As Long = Convert.ToInt32(.ExecuteScalar)
                            mExists = result > 0
                        End With
                    End Using
                End Using
            Else

                Using cn As New OleDb.OleDbConnection(connRealEstate6)
                    cn.Open()
                    Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = cmdText
                            .Parameters.AddWithValue("@Id", mId)
                            Dim result As Long = Convert.ToInt32(.ExecuteScalar)
                            mExists = result > 0
                        End With
                    End Using
                End Using
            End If
        End Sub

    End Class

#End Region

#Region " Criteria "
    ''' <summary>
    ''' Carries either an Id or a CriteriaInfo to the data methods; the constructor used decides
    ''' which one is set, and the other keeps its default (-1 or Nothing).
    ''' </summary>
    <Serializable()> _
    Private Class Criteria

        ''' <summary>
        ''' Stays -1 when the object is built from a CriteriaInfo.
        ''' </summary>
        Public Id As Long = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal Id As Long)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
        End Sub

    End Class
    ''' <summary>
    ''' Public search object for loading a single certificate by its text; its constructor is
    ''' private, so NewCriteriaInfo is the only way to create one.
    ''' </summary>
    <Serializable()> _
         Public Class CriteriaInfo

        Private mSertifikat As String = String.Empty

        Public Property Sertifikat() As String
            Get
                Return mSertifikat
            End Get
            Set(ByVal Value As String)
                mSertifikat = Value
            End Set
        End Property
       
        ''' <summary>
        ''' Returns an instance with an empty Sertifikat; callers set the text before passing it to
        ''' GetSertifikat.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo

            Return New CriteriaInfo

        End Function

        Private Sub New()
        End Sub

    End Class

#End Region

 
    ''' <summary>
    ''' Reports whether any row in MST_TBL_Properti refers to this certificate Id, so callers can
    ''' check for references before deleting.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim cmdText As String = "SELECT IdSertifikat FROM MST_TBL_Properti WHERE IdSertifikat = @Id"

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cmd As SqlCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        .Parameters.AddWithValue("@Id", id)
                        ' ExecuteScalar gives the first matching IdSertifikat or Nothing; Nothing
                        ' converts to 0, so an unused id returns False and id 5 in use returns
                        ' True.
                        Dim result As Long = Convert.ToInt64(.ExecuteScalar)
                        Return result > 0
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        .Parameters.AddWithValue("@Id", id)
                        Dim result As Long = Convert.ToInt64(.ExecuteScalar)
                        Return result > 0
                    End With
                End Using
            End Using
        End If
    End Function

    ''' <summary>
    ''' Sets mId to one more than the largest stored Id; called only from DataPortal_Insert, right
    ''' before the row is written.
    ''' </summary>
    Private Sub GetSertifikatID()

        ' Aggregate query, so it returns exactly one row, which is why the single Read below is
        ' enough.
        Dim cmdText As String = "SELECT max(Id) FROM MST_TBL_Sertifikat"

        If getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cmd As SqlCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                ' Late-bound addition on the raw column value: a maximum of 41
                                ' gives mId = 42.
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else

            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub

End Class


''' <summary>
''' Read-only projection of one MST_TBL_Sertifikat row, filled from a data reader while
''' SertifikatList loads.
''' </summary>
<Serializable()> _
Public Class SertifikatInfo
    Inherits ReadOnlyBase(Of SertifikatInfo)

    Private mId As Long = -1
    Private mSertifikat As String = String.Empty

    ''' <summary>
    ''' The setter is Friend, so only code in this assembly can change values after loading.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property
    Public Property Sertifikat() As String
        Get
            Return mSertifikat
        End Get
        Friend Set(ByVal Value As String)
            mSertifikat = Value
        End Set
    End Property
  

    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' Returns the Id converted to text, for example "12", not the certificate text; list controls
    ''' that display items through ToString show the number.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mId
    End Function

    Private Sub New()
        ' Require use of factory methods to 
        ' create instances
    End Sub

    ''' <summary>
    ''' Reads the row the reader is currently on; the caller must have called Read and got True
    ''' first.
    ''' </summary>
    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            mId = .Item("Id")
            mSertifikat = .GetString("Sertifikat")
        End With
    End Sub

End Class


''' <summary>
''' Read-only list of SertifikatInfo rows sorted by certificate text, loaded through the DataPortal
''' or created empty.
''' </summary>
<Serializable()> _
Public Class SertifikatList
    Inherits ReadOnlyListBase(Of SertifikatList, SertifikatInfo)

    ''' <summary>
    ''' Positional indexer: a Long argument picks by list position, so list(3L) returns the fourth
    ''' item.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Long) As SertifikatInfo

        Get
            Return Items(Convert.ToInt32(Index))
        End Get

    End Property

    ''' <summary>
    ''' Overload chosen for Integer arguments: list(3) searches by Id 3, not position, and returns
    ''' Nothing when no item has that Id.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Id As Integer) As SertifikatInfo
        Get
            For Each info As SertifikatInfo In Me
                If info.Id.Equals(Id) Then
                    Return info
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Same linear search by Id as the Integer indexer, available as a named method.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As SertifikatInfo

        For Each info As SertifikatInfo In Me
            If info.Id.Equals(Id) Then
                Return info
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Compares case-insensitively through LCase, so "shm" matches a stored "SHM"; it stops at the
    ''' first match.
    ''' </summary>
    Public Function Contains(ByVal Sertifikat As String) As Boolean
        Dim res As Boolean
        For Each info As SertifikatInfo In Me
            If LCase(info.Sertifikat).Equals(LCase(Sertifikat)) Then
                res = True
                Exit For
            End If
        Next

        Return res

    End Function

    Public Function Contains(ByVal Id As Integer) As Boolean
        Dim res As Boolean
        For Each info As SertifikatInfo In Me
            If info.Id.Equals(Id) Then

                res = True
                Exit For
            End If
        Next

        Return res

    End Function

    ''' <summary>
    ''' Compares with each item's own Equals and stops at the first match; returns False on an empty
    ''' list.
    ''' </summary>
    Public Function Contains(ByVal Item As SertifikatInfo) As Boolean
        Dim res As Boolean
        For Each existingItem As SertifikatInfo In Me
            If existingItem.Equals(Item) Then

                res = True
                Exit For
            End If
        Next
        Return res
    End Function

    ''' <summary>
    ''' Builds an empty list directly, without the DataPortal or a database query.
    ''' </summary>
    Public Shared Function EmptyList() As SertifikatList

        Return New SertifikatList

    End Function

    ''' <summary>
    ''' Loads every row; the Criteria built here has no CriteriaInfo, which selects the unfiltered
    ''' query.
    ''' </summary>
    Public Shared Function GetSertifikatList() As SertifikatList

        Return DataPortal.Fetch(Of SertifikatList)(New Criteria)

    End Function

    Public Shared Function GetSertifikatList(ByVal CriteriaInfo As CriteriaInfo) As SertifikatList

        Return DataPortal.Fetch(Of SertifikatList)(New Criteria(CriteriaInfo))

    End Function

    Private Sub New()
        ' Require use of factory methods
    End Sub

    ''' <summary>
    ''' Fills the list from the query chosen by the criteria, adding one SertifikatInfo per row in
    ''' ascending Sertifikat order.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' Turned off while rows are added so bound controls are not notified once per row; it is
        ' turned back on at the end.
        RaiseListChangedEvents = False
        Dim cmdText As String = "SELECT * FROM MST_TBL_Sertifikat " + _
        "ORDER BY Sertifikat ASC"
        ' A given CriteriaInfo narrows the load to rows whose text equals its Sertifikat; the
        ' @Sertifikat parameter is bound only in this case.
        If Not Criteria.CriteriaInfo Is Nothing Then cmdText = "SELECT * FROM MST_TBL_Sertifikat WHERE Sertifikat=@Sertifikat ORDER BY Sertifikat ASC"

        If getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cmd As SqlCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@Sertifikat", Criteria.CriteriaInfo.Sertifikat)

                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            ' The list must be writable while Add is called; it is set read-only
                            ' again once the reader is exhausted.
                            Me.IsReadOnly = False

                            Do While dr.Read()

                                Dim info As SertifikatInfo = New SertifikatInfo(dr)
                                Add(info)

                            Loop

                            ' Restores read-only after loading, so callers cannot add or remove
                            ' items afterward.
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else

            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cmd As OleDb.OleDbCommand = cn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@Sertifikat", Criteria.CriteriaInfo.Sertifikat)

                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False

                            Do While dr.Read()

                                Dim info As SertifikatInfo = New SertifikatInfo(dr)
                                Add(info)


                            Loop

                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If
        ' Switched back on only after both database branches have finished loading.
        RaiseListChangedEvents = True

    End Sub

#Region " Criteria "
    ''' <summary>
    ''' Carries an optional CriteriaInfo; the parameterless constructor leaves it Nothing, which
    ''' means load everything.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria

        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
        End Sub


    End Class
    ''' <summary>
    ''' Public search object for list loads, separate from Sertifikat.CriteriaInfo; it is created
    ''' only through NewCriteriaInfo because its constructor is private.
    ''' </summary>
    <Serializable()> _
     Public Class CriteriaInfo


        Private mSertifikat As String = String.Empty

        Public Property Sertifikat() As String
            Get
                Return mSertifikat
            End Get
            Set(ByVal Value As String)
                mSertifikat = Value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo

            Return New CriteriaInfo

        End Function

        Private Sub New()
        End Sub

    End Class

#End Region

End Class
