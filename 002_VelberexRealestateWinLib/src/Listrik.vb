' Maps rows of the MST_TBL_Listrik table, an Id and a Listrik text column, to three CSLA objects:
' an editable Listrik, a read-only ListrikInfo row and a read-only ListrikList of those rows.
' Client code calls the shared factory methods, which pass a Criteria object to the CSLA
' DataPortal. The portal then runs the matching private DataPortal_ method, which fills the fields
' from the database. Every data method branches on getMode(): the sqlserver mode uses SqlClient,
' and any other mode uses OleDb with the same SQL text and the same connRealEstate6 connection
' setting. New rows take their Id from the current maximum plus one at insert time, and the shared
' Exists and UseOnProperty checks answer lookups without loading an object.
Imports System
Imports Csla
Imports Csla.Validation
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla.Data

#Region " Listrik Business Object "

''' <summary>
''' Editable object for one row; Save sends it through the data portal, which calls
''' DataPortal_Insert for a new object, DataPortal_Update for a fetched one and
''' DataPortal_DeleteSelf for one marked deleted.
''' </summary>
<Serializable()> _
Public Class Listrik
    Inherits BusinessBase(Of Listrik)

#Region " Business Methods "

    ''' <summary>
    ''' Starts at -1, so an object that was never created or fetched holds no real key;
    ''' DataPortal_Create replaces it with the Criteria Id, and DataPortal_Insert replaces it again
    ''' with the generated key.
    ''' </summary>
    Private mId As Long = -1
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, which lets the Listrik setter call Equals on
    ''' it the first time a value is assigned.
    ''' </summary>
    Private mListrik As String = String.Empty

    ''' <summary>
    ''' DataObjectField(True, True) marks Id as the primary key and identity for data-binding
    ''' designers; it has no setter because only the data access methods assign it.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        Get
            ' CanReadProperty(True) makes CSLA throw when the current user may not read this
            ' property, before the value is returned.
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    Public Property Listrik() As String
        Get
            CanReadProperty(True)
            Return mListrik
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)
            ' Assigning the text already held does nothing, so the object does not become dirty
            ' and a later Save issues no UPDATE for it.
            If Not mListrik.Equals(Value) Then
                mListrik = Value
                ' PropertyHasChanged marks the object dirty, re-checks the validation rules for
                ' this property and raises the change notification for bound controls.
                PropertyHasChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsValid and IsDirty return the BusinessBase values unchanged, so validity and dirtiness
    ''' depend only on this object's own rules and edits.
    ''' </summary>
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

    ' Retrieves the ID_ value

    Protected Overrides Function GetIdValue() As Object
        ' CSLA uses this value to compare and identify instances, so two Listrik objects with the
        ' same Id count as the same object.
        Return mId
    End Function

    ''' <summary>
    ''' No rules are registered, so CheckRules finds nothing broken and IsValid stays True whatever
    ''' text Listrik holds.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
    End Sub


    ' Methods to determine user's access rights should be placed in
    ' the following region.

#Region " Authorization Rules "


    ''' <summary>
    ''' No per-property roles are registered, and the four Can...Object checks below return True for
    ''' every caller, so no operation is gated by role.
    ''' </summary>
    Protected Overrides Sub AddAuthorizationRules()
    End Sub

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


#End Region

#Region " Factory Methods "

    Public Shared Function NewListrik() As Listrik
        ' The parameterless overload passes Id 0 to DataPortal_Create; the final key is assigned
        ' on insert, so this 0 never reaches the table.
        Return DataPortal.Create(Of Listrik)(New Criteria(0))
    End Function

    Public Shared Function NewListrik(ByVal Id As Long) As Listrik
        ' The Id passed here is kept only until the first Save of the new object, because
        ' DataPortal_Insert overwrites mId with the next free key.
        Return DataPortal.Create(Of Listrik)(New Criteria(Id))
    End Function

    Public Shared Function GetListrik(ByVal Id As Long) As Listrik
        ' Fetches by key; it throws a DataException through the data portal when no row has this
        ' Id.
        Return DataPortal.Fetch(Of Listrik)(New Criteria(Id))
    End Function

    Public Shared Function GetListrik(ByVal CriteriaInfo As CriteriaInfo) As Listrik
        ' Fetches by the Listrik text instead of the key; when several rows share the text, the
        ' first row the reader returns is used.
        Return DataPortal.Fetch(Of Listrik)(New Criteria(CriteriaInfo))
    End Function

    Public Shared Sub DeleteListrik(ByVal Id As Long)
        ' Deletes by key without loading the object first; DataPortal_Delete runs the DELETE
        ' directly.
        DataPortal.Delete(New Criteria(Id))
    End Sub

    Public Overloads Overrides Function Save() As Listrik
        ' Callers must keep the returned object, because the data portal may return a different
        ' instance that carries the inserted Id and the reset state.
        Return MyBase.Save
    End Function

    ''' <summary>
    ''' Objects built directly with New skip DataPortal_Create, so mId stays -1 until an insert
    ''' assigns a key.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Data Access Portal "

    ' This class is an implementation of the 'Data Mapper' Pattern
    ' which results in a couple of side effects.        
    ' 1)    This class is pretty much impossible to unit test 
    '       without a connection to the database.
    ' 2)    The SQL will be in code, if custom SQL is required on 
    '       any of these methods extending the Data Access Layer 
    '       will be extremely difficult.
    '
    ' The Base Data Access Layer in CSLA.NET was designed to handle
    ' most situations in a project, but not necessarily every one. 
    ' If the application requires a great degree of SQL customization
    ' then an alternate Data Access Layer may be required.
    '
    ' Some of the commom reasons why a DAL may need to be extended:
    '
    ' 1)    The database structure does necessarily match the object model
    '       of the application, the Mapper pattern defined here will not
    '       be well suited to these situations.
    ' 2)    The people that maintain and configure the database often
    '       use graphical tools that cretae custom SQL Procedures.
    ' 3)    Database performance is key, and ADO.NET may not be able to
    '       extract from some Databases.
    '
    ' Threfore the following Data Access Layer should be not considered
    ' as the only way to perform Data Access but just an example of 
    ' one way a Data Access Layer can be implemented.

    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' Stays at -1 when the CriteriaInfo constructor is used; the fetch then ignores Id and
        ''' searches by text.
        ''' </summary>
        Public Id As Long = -1
        ''' <summary>
        ''' When this is set it takes priority in DataPortal_Fetch: a CriteriaInfo that is not
        ''' Nothing switches the query from Id to Listrik text.
        ''' </summary>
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
    ''' This CriteriaInfo is nested inside Listrik and is a different type from
    ''' ListrikList.CriteriaInfo below, so a search object built for one cannot be passed to the
    ''' other's factory methods.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mListrik As String = String.Empty
        Public Property Listrik() As String
            Get
                Return mListrik
            End Get
            Set(ByVal Value As String)
                mListrik = Value
            End Set
        End Property
        ''' <summary>
        ''' This is the only way to get an instance, since the constructor is private; the new
        ''' object starts with an empty Listrik text.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function
        Private Sub New()
            'Prevent Direct Creation
        End Sub
    End Class

    ''' <summary>
    ''' RunLocal keeps creation on the calling machine, since no database work is needed, only
    ''' copying the Id and running the empty rule set.
    ''' </summary>
    <RunLocal()> _
    Private Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    ''' <summary>
    ''' Runs on the data portal for both GetListrik overloads; it loads exactly one row into mId and
    ''' mListrik or throws.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        Dim SQL As String
        SQL = "SELECT * FROM MST_TBL_Listrik WHERE ID=@Id"
        ' The text query wins whenever CriteriaInfo is set; for example, GetListrik(info) with
        ' info.Listrik = "X" runs WHERE Listrik=@Listrik and never looks at Criteria.Id.
        If Not Criteria.CriteriaInfo Is Nothing Then SQL = "SELECT * FROM MST_TBL_Listrik WHERE Listrik=@Listrik"
        ' The SqlClient branch and the OleDb branch below run the same statements, so a change to
        ' one has to be repeated in the other.
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Listrik", Criteria.CriteriaInfo.Listrik)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        ' SafeDataReader wraps the raw reader so that GetString returns an empty
                        ' string instead of failing on a NULL Listrik column.
                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' When Read returns False no row matched, and the fetch fails with
                            ' this message instead of keeping the default -1 Id.
                            If Not dr.Read() Then Throw New DataException("Listrik not found")
                            With dr
                                ' Item returns Object, and the assignment to the Long field relies
                                ' on implicit conversion, so a column value that cannot convert
                                ' raises an error here.
                                mId = .Item("Id")
                                mListrik = .GetString("Listrik")
                            End With
                        End Using

                    End With
                End Using
            End Using
        Else
            ' OleDb binds parameters by position rather than by name, so the single parameter
            ' added below lines up with the one placeholder in either query.
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Listrik", Criteria.CriteriaInfo.Listrik)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Listrik not found")
                            With dr
                                mId = .Item("Id")
                                mListrik = .GetString("Listrik")
                            End With
                        End Using

                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' TransactionScope wraps the key lookup in GetListrikID and the INSERT in one transaction,
    ''' even though each opens its own connection.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_Insert()

        Dim SQL As String

        SQL = "INSERT INTO MST_TBL_Listrik (Id,Listrik) values (@Id,@Listrik)"
        ' Sets mId to one more than the largest Id in the table before the INSERT uses it; when
        ' the highest Id is 7, the new row gets 8.
        GetListrikID()

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Listrik", mListrik)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        ' OleDb matches parameters by order, so @Id must stay first and @Listrik
                        ' second to match (Id,Listrik) in the INSERT.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Listrik", mListrik)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If

    End Sub

    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_Update()

        Dim SQL As String

        ' Only the text column is written; Id is the row key and does not change after insert.
        SQL = "UPDATE MST_TBL_Listrik SET Listrik=@Listrik WHERE Id=@Id"


        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                ' The connection opens either way, but the UPDATE runs only when IsDirty is True,
                ' which here depends only on this object's own edits.
                If Me.IsDirty Then
                    Using cm As SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = SQL
                            .Parameters.AddWithValue("@Listrik", mListrik)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                If Me.IsDirty Then
                    Using cm As OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = SQL
                            ' Order matters for OleDb: @Listrik comes first and @Id second,
                            ' matching SET Listrik before WHERE Id in the statement.
                            .Parameters.AddWithValue("@Listrik", mListrik)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        End If
    End Sub

    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        ' Deleting a loaded object reuses the by-key delete with its own mId, so both delete paths
        ' issue the same statement.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.TransactionScope)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)
        ' The Criteria objects built by DeleteListrik and DataPortal_DeleteSelf carry only an Id,
        ' so on those paths the Id parameter is the one that gets bound.
        Dim SQL As String = "DELETE FROM MST_TBL_Listrik Where Id =@id"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Listrik", Criteria.CriteriaInfo.Listrik)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        ' The affected row count is not checked, so deleting an Id that is not in
                        ' the table completes without error.
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Listrik", Criteria.CriteriaInfo.Listrik)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' A command object that lets Exists run its query on the data portal side and return only a
    ''' Boolean to the caller.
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

        Protected Overrides Sub DataPortal_Execute()
            Dim SQL As String = "SELECT Id FROM MST_TBL_Listrik WHERE Id = @Id"
            If getMode() = DatabaseMode.sqlserver Then
                Using cn As New SqlConnection(connRealEstate6)
                    cn.Open()
                    Using cm As SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = SQL
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar returns the first matching Id, or Nothing when no row
                            ' matches; Convert.ToInt32(Nothing) gives 0, so a missing row yields
                            ' False, and so does a stored Id of 0 or less.
                            Dim result As Long = Convert.ToInt32(.ExecuteScalar())
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            Else
                Using cn As New OleDbConnection(connRealEstate6)
                    cn.Open()
                    Using cm As OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = SQL
                            .Parameters.AddWithValue("@Id", mId)
                            Dim result As Long = Convert.ToInt32(.ExecuteScalar())
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            End If
        End Sub

    End Class

    Public Shared Function Exists(ByVal Id As Long) As Boolean
        ' DataPortal.Execute returns the executed command, which may be a copy, so the answer is
        ' read from the returned object rather than from the one passed in.
        Dim existsCmd As ExistsCommand = DataPortal.Execute(New ExistsCommand(Id))
        Return existsCmd.Exists
    End Function

    ''' <summary>
    ''' Queries the current maximum Id and stores max + 1 in mId; it is called only from
    ''' DataPortal_Insert, inside that method's transaction.
    ''' </summary>
    Private Sub GetListrikID()
        Dim SQL As String = "SELECT max(Id) FROM MST_TBL_Listrik"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' MAX yields exactly one row, so Read is called once without checking
                            ' its result.
                            dr.Read()
                            With dr
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        Using dr As New SafeDataReader(.ExecuteReader)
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

    ''' <summary>
    ''' Reports whether any row in MST_TBL_Properti references this Listrik Id through its IdListrik
    ''' column, without loading either object.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim SQL As String = "SELECT IdListrik FROM MST_TBL_Properti WHERE Idlistrik = @Id"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand()
                    cm.CommandType = CommandType.Text
                    cm.CommandText = SQL
                    cm.Parameters.AddWithValue("@Id", id)
                    ' The first matching IdListrik is returned, or Nothing when none match;
                    ' Convert.ToInt64(Nothing) is 0, so an unused Id gives False, and an Id of 0
                    ' or less also gives False because the test is result > 0.
                    Dim result As Long = Convert.ToInt64(cm.ExecuteScalar())
                    Return result > 0
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand()
                    cm.CommandType = CommandType.Text
                    cm.CommandText = SQL
                    cm.Parameters.AddWithValue("@Id", id)
                    Dim result As Long = Convert.ToInt64(cm.ExecuteScalar())
                    Return result > 0
                End Using
            End Using
        End If


    End Function

#End Region

End Class

#End Region

#Region " ListrikInfo ReadOnly Object "

' ListrikInfo is a 'lightweight' object that should
' hold only enough information to: Allow an item to be looked
' up, allow a user to select an item. In this example Id_ property
' is sufficient.

' Generally it is also okay to include a bit more information
' than just the ID_ in a large app this might also include the
' primary displayed value as well. This is application specific.

' In this case item is a good candidate for a ReadOnly object.
' The CSLA architecture supports two classes ReadOnlyBase and 
' ReadOnlyListBase which are just like their Base counterparts

<Serializable()> _
Public Class ListrikInfo
    Inherits ReadOnlyBase(Of ListrikInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Set only by the Friend constructor from a reader row or by the Friend setters below, so code
    ''' outside this assembly sees the values as read-only.
    ''' </summary>
    Private mId As Long = -1
    Private mListrik As String = String.Empty

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property Listrik() As String
        Get
            Return mListrik
        End Get
        Friend Set(ByVal Value As String)
            mListrik = Value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the Id that the CSLA base class uses to identify this item.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ' Returns the Default display item for this object
    ' in other contexts.

    Public Overrides Function ToString() As String
        ' Returns the numeric Id rather than the Listrik text, so a control bound without a
        ' display member shows numbers; Id 5 displays as "5".
        Return mId.ToString()
    End Function

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Instances are created only through the Friend reader constructor, which ListrikList uses
    ''' while loading.
    ''' </summary>
    Private Sub New()
        ' Prevent direct creation by client code 
    End Sub

#End Region

#Region " Data Access "

    ''' <summary>
    ''' Reads the current row of an open reader without advancing it; the caller owns the Read loop
    ''' and the reader's lifetime.
    ''' </summary>
    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            mId = .Item("Id")
            mListrik = .GetString("Listrik")
        End With
    End Sub

#End Region

End Class

#End Region

#Region " ListrikList ReadOnly BindingList "

' ListrikList is a 'lightweight' Collection of ListrikInfo
' Objects that a user can choose from.

<Serializable()> _
Public Class ListrikList
    Inherits ReadOnlyListBase(Of ListrikList, ListrikInfo)

#Region " Shared Factory Methods "

    ''' <summary>
    ''' Builds a list with no items and no database call.
    ''' </summary>
    Public Shared Function EmptyList() As ListrikList
        Return New ListrikList()
    End Function
    ''' <summary>
    ''' Indexes by position, and overload resolution picks it only for a Long argument: list(2L)
    ''' returns the third item, while list(2) calls the Integer overload below and searches by Id.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal Index As Long) As ListrikInfo
        Get
            Return Items(Convert.ToInt32(Index))
        End Get
    End Property

    ''' <summary>
    ''' A linear search by Id that returns Nothing rather than throwing, so list(99) on a list
    ''' without Id 99 gives Nothing.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal Id As Integer) As ListrikInfo
        Get
            For Each info As ListrikInfo In Me
                If info.Id.Equals(CLng(Id)) Then
                    Return info
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The same Id search as the Integer indexer, but callable without confusion between position
    ''' and key.
    ''' </summary>
    Public Overloads Function GetItem(ByVal Id As Integer) As ListrikInfo
        For Each info As ListrikInfo In Me
            If info.Id.Equals(CLng(Id)) Then
                Return info
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Compares text case-insensitively through LCase, so "Abc" matches a stored "ABC".
    ''' </summary>
    Public Overloads Function Contains(ByVal Listrik As String) As Boolean
        For Each info As ListrikInfo In Me
            If LCase(info.Listrik).Equals(LCase(Listrik)) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Overloads Function Contains(ByVal Id As Integer) As Boolean
        For Each info As ListrikInfo In Me
            If info.Id.Equals(CLng(Id)) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Matches using each element's Equals, so the result follows ListrikInfo's identity comparison
    ''' rather than its text.
    ''' </summary>
    Public Overloads Function Contains(ByVal Item As ListrikInfo) As Boolean
        For Each info As ListrikInfo In Me
            If info.Equals(Item) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' Fetches every row, sorted by Listrik text in ascending order.
    ''' </summary>
    Public Shared Function GetListrikList() As ListrikList
        Return DataPortal.Fetch(Of ListrikList)(New Criteria())
    End Function

    Public Shared Function GetListrikList(ByVal CriteriaInfo As CriteriaInfo) As ListrikList
        ' Takes ListrikList.CriteriaInfo and keeps only the rows whose Listrik equals its text, as
        ' the database compares strings.
        Return DataPortal.Fetch(Of ListrikList)(New Criteria(CriteriaInfo))
    End Function

#End Region

#Region " Private Methods "

    ' For performance reasons lets prevent direct creation of
    ' a ListrikList Object using the new Keyword
    Private Sub New()
        ' Prevent Direct Creation
    End Sub

#End Region

#Region " Data Access "

    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' Nothing means no filter; DataPortal_Fetch tests for Nothing to choose between the full
        ''' query and the filtered one.
        ''' </summary>
        Public CriteriaInfo As CriteriaInfo
        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
        End Sub

    End Class

    <Serializable()> _
    Public Class CriteriaInfo
        Private mListrik As String = String.Empty
        Public Property Listrik() As String
            Get
                Return mListrik
            End Get
            Set(ByVal Value As String)
                mListrik = Value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function
        Private Sub New()
            ' Require use of NewCriteriaInfo method to create object
        End Sub
    End Class

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' ListChanged events are suppressed during the load so that each added row does not raise
        ' its own notification.
        RaiseListChangedEvents = False
        Dim SQL As String
        SQL = "SELECT * FROM MST_TBL_Listrik ORDER BY Listrik ASC"
        If Not Criteria.CriteriaInfo Is Nothing Then SQL = "SELECT * FROM MST_TBL_Listrik WHERE Listrik=@Listrik ORDER BY Listrik ASC"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Listrik", Criteria.CriteriaInfo.Listrik)
                        End If
                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' The list is read-only to clients, so it is unlocked briefly to let
                            ' Add work and locked again once every row is loaded.
                            IsReadOnly = False
                            Do While dr.Read()
                                Dim info As New ListrikInfo(dr)
                                Me.Add(info)
                            Loop
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = SQL
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Listrik", Criteria.CriteriaInfo.Listrik)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            IsReadOnly = False
                            Do While dr.Read()
                                Dim info As New ListrikInfo(dr)
                                Me.Add(info)
                            Loop
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If
        ' Events are turned back on after both provider branches, so bound controls react to the
        ' finished list.
        RaiseListChangedEvents = True

    End Sub

#End Region

End Class

#End Region
