' Editable business object for one row of MST_TBL_TIPE, an Id plus a Tipe name, built on the CSLA
' BusinessBase. Shared factory methods hand a Criteria to the DataPortal, which routes it to the
' matching DataPortal_Create, DataPortal_Fetch or DataPortal_Delete method. Save dispatches to
' Insert, Update or DeleteSelf according to the object's state. Every data method checks
' Database.getMode and runs the same SQL through either a SqlConnection or an OleDbConnection on
' Database.connRealEstate6. Insert first calls GetTipeID to assign the Id, while ExistsCommand and
' UseOnProperty answer lookups without loading an object.
#Region "Imports"
Imports Csla
Imports Csla.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
#End Region


<Serializable()> _
Public Class Tipe
    Inherits BusinessBase(Of Tipe)
#Region " Business Methods "
    ''' <summary>
    ''' Starts at -1 until Create copies the criteria Id or Fetch reads the row; DataPortal_Insert
    ''' replaces whatever value it holds with max(Id) + 1.
    ''' </summary>
    Private mId As Long = -1
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so the setter's mTipe.Equals(value) call
    ''' always has an instance to call on.
    ''' </summary>
    Private mTipe As String = String.Empty

    ''' <summary>
    ''' Marks Id as the primary key and an identity column for data-binding designers.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        Get
            ' Runs the CSLA read check for this property; passing True makes it throw instead of
            ' returning False when reading is denied, and AddAuthorizationRules registers no rules
            ' here.
            CanReadProperty(True)
            Return mId
        End Get
     
    End Property

    Public Property Tipe() As String
        Get
            CanReadProperty(True)
            Return mTipe
        End Get
      
        Set(ByVal value As String)
            ' Same authorization check as the getters, for writing; a denial throws before the
            ' field is touched.
            CanWriteProperty(True)
            ' Only a real change calls PropertyHasChanged, so assigning "House" over "House" keeps
            ' IsDirty False and Update later skips its SQL.
            If Not mTipe.Equals(value) Then
                mTipe = value
                ' Marks the object dirty and reruns validation for this property, which is what
                ' lets a later Save write the new name.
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
    ''' Gives the framework the identity value for this object, which here is the database Id.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

#End Region

#Region " Validation Rules "

    ''' <summary>
    ''' No rules are added, so the CheckRules call in DataPortal_Create finds nothing to break.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()

    End Sub

#End Region

#Region " Authorization Rules "
    Protected Overrides Sub AddAuthorizationRules()

    End Sub
#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' The four Can... checks return True unconditionally; no method in this class consults them.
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
    ''' <summary>
    ''' Creates a new object with Id 0 through DataPortal_Create; that Id is only provisional,
    ''' because DataPortal_Insert assigns max(Id) + 1 when the object is saved.
    ''' </summary>
    Public Shared Function NewTipe() As Tipe
        Return DataPortal.Create(Of Tipe)(New Criteria(0))
    End Function

    ''' <summary>
    ''' The Id given here is also replaced on insert: NewTipe(50) saved against a table whose
    ''' highest Id is 7 is stored as 8.
    ''' </summary>
    Public Shared Function NewTipe(ByVal Id As Long) As Tipe
        Return DataPortal.Create(Of Tipe)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Fetches by Id; DataPortal_Fetch throws a DataException when no row matches.
    ''' </summary>
    Public Shared Function GetTipe(ByVal Id As Long) As Tipe
        Return DataPortal.Fetch(Of Tipe)(New Criteria(Id))
    End Function

    Public Shared Function GetTipe(ByVal CriteriaInfo As Tipe.CriteriaInfo) As Tipe
        Return DataPortal.Fetch(Of Tipe)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes by Id through DataPortal_Delete without loading the object first.
    ''' </summary>
    Public Shared Sub DeleteTipe(ByVal Id As Long)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' Returns the object the data portal hands back, so callers should keep the returned instance
    ''' rather than the one they called Save on.
    ''' </summary>
    Public Overrides Function Save() As Tipe
        Return MyBase.Save()
    End Function

    Public Sub New()
 
    End Sub

#End Region

#Region " Data Access Portal "
    ''' <summary>
    ''' RunLocal keeps creation on the client side; nothing is read from the database.
    ''' </summary>
    <RunLocal()> _
     Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)

        mId = Criteria.Id

        ValidationRules.CheckRules()

    End Sub

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' The Id query is the default; a non-Nothing CriteriaInfo replaces it with the name query,
        ' and the parameter added below must follow the same choice.
        Dim sql As String = "SELECT * FROM MST_TBL_TIPE WHERE Id=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_TIPE WHERE Tipe=@Tipe"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connection As _
              New SqlConnection(Database.connRealEstate6)
                connection.Open()
                Using command As SqlCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                    If Not Criteria.CriteriaInfo Is Nothing Then
                        .Parameters.AddWithValue("@Tipe", Criteria.CriteriaInfo.Tipe)
                    Else
                        .Parameters.AddWithValue("@Id", Criteria.Id)
                    End If
                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' Only the first row is read, so when a name matches several rows the
                            ' others are ignored.
                            If Not dr.Read() Then Throw New DataException("Tipe not found")
                            With dr
                                ' !Id reads the column through the reader's default indexer and is
                                ' converted to Long on assignment, while SafeDataReader.GetString
                                ' turns a null Tipe into an empty string.
                                mId = !Id
                                mTipe = .GetString("Tipe")

                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            ' The OLE DB branch repeats the SQL Server one; OleDbCommand binds parameters by
            ' position, which works here because each query has a single placeholder.
            Using connection As _
               New OleDbConnection(Database.connRealEstate6)
                connection.Open()
                Using command As OleDbCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Tipe", Criteria.CriteriaInfo.Tipe)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Tipe not found")
                            With dr
                                mId = !Id
                                mTipe = .GetString("Tipe")

                            End With
                        End Using
                    End With
                End Using
            End Using
        End If


    End Sub
  
    ''' <summary>
    ''' TransactionScope wraps both the max-Id read in GetTipeID and the INSERT, even though they
    ''' run on two separate connections.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
  Protected Overrides Sub DataPortal_Insert()

        Dim sql As String = "INSERT INTO MST_TBL_TIPE (Id,Tipe) values (@Id,@Tipe)"
        ' Must run before the parameters are added, since it overwrites the mId that @Id binds.
        GetTipeID()
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connection As New SqlConnection(Database.connRealEstate6)
                connection.Open()
                Using command As SqlCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        .Parameters.AddWithValue("@Id", mId)
                    .Parameters.AddWithValue("@Tipe", mTipe)

                        .ExecuteNonQuery()


                    End With
                End Using
            End Using
        Else

            Using connection As New OleDbConnection(Database.connRealEstate6)
                connection.Open()
                Using command As OleDbCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' OleDbCommand binds by position, so @Id and then @Tipe must be added in
                        ' the order the placeholders appear in the INSERT.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Tipe", mTipe)

                        .ExecuteNonQuery()


                    End With
                End Using
            End Using

        End If


    End Sub

    <Transactional(TransactionalTypes.TransactionScope)> _
     Protected Overrides Sub DataPortal_Update()

        Dim sql As String = "UPDATE MST_TBL_TIPE SET Tipe=@Tipe WHERE Id=@Id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connection As New SqlConnection(Database.connRealEstate6)
                connection.Open()
                ' The SQL runs only when the object is dirty; a clean object opens a connection
                ' and closes it without writing.
                If Me.IsDirty Then
                    Using command As SqlCommand = connection.CreateCommand
                        With command
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Tipe", mTipe)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()

                        End With
                    End Using
                End If

            End Using
        Else
            Using connection As New OleDbConnection(Database.connRealEstate6)
                connection.Open()
                If Me.IsDirty Then
                    Using command As OleDbCommand = connection.CreateCommand
                        With command
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' @Tipe is added before @Id because OleDbCommand binds by position and
                            ' the UPDATE names Tipe first.
                            .Parameters.AddWithValue("@Tipe", mTipe)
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
        ' Reuses the criteria-based delete with the object's own Id.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.TransactionScope)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)

        ' Reached from DeleteTipe with an Id criteria and from DataPortal_DeleteSelf.
        Dim sql As String = "DELETE FROM MST_TBL_TIPE Where Id =@id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connection As New SqlConnection(Database.connRealEstate6)
                connection.Open()
                Using command As SqlCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Tipe", Criteria.CriteriaInfo.Tipe)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using connection As New OleDbConnection(Database.connRealEstate6)
                connection.Open()
                Using command As OleDbCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Tipe", Criteria.CriteriaInfo.Tipe)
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
    ''' DataPortal.Execute returns the command after its DataPortal_Execute has run, so the result
    ''' is read from the returned instance rather than the one passed in.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean
        Dim cmd As ExistsCommand = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return cmd.Exists
    End Function

    Private Sub GetTipeID()
        ' The next Id is the highest stored Id plus one; stored Ids 3, 5 and 7 give 8.
        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Tipe"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connection As New SqlConnection(Database.connRealEstate6)
                connection.Open()
                Using command As SqlCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        Using dr As New SafeDataReader(command.ExecuteReader)
                            dr.Read()
                       
                            With dr
                            mId = .Item(0) + 1

                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using connection As New OleDbConnection(Database.connRealEstate6)
                connection.Open()
                Using command As OleDbCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        Using dr As New SafeDataReader(command.ExecuteReader)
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
    ''' ExecuteScalar returns the first matching IdTipe, or Nothing when no property row uses this
    ''' type; Convert.ToInt64 turns Nothing into 0, so the result is True only when a referencing
    ''' row exists.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim sql As String = "SELECT IdTipe FROM MST_TBL_Properti WHERE IdTipe = @Id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using conn As New SqlClient.SqlConnection(Database.connRealEstate6)
                conn.Open()
                Using cmd As SqlClient.SqlCommand = conn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", id)
                        Dim nr As Long = Convert.ToInt64(.ExecuteScalar())
                        Return nr > 0
                    End With
                End Using
            End Using
        Else
            Using conn As New OleDbConnection(Database.connRealEstate6)
                conn.Open()
                Using cmd As OleDbCommand = conn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", id)
                        Dim nr As Long = Convert.ToInt64(.ExecuteScalar())
                        Return nr > 0
                    End With
                End Using
            End Using
        End If



    End Function


#Region " Criteria "
    ''' <summary>
    ''' Carries either an Id or a CriteriaInfo: the Id constructor leaves CriteriaInfo Nothing and
    ''' the CriteriaInfo constructor leaves Id at -1, and the data methods pick their query by
    ''' whether CriteriaInfo is Nothing.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria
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
    ''' Public holder for a lookup by name; because the constructor is private, callers get one from
    ''' NewCriteriaInfo and then set Tipe.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mTipe As String = String.Empty

        Public Property Tipe() As String
            Get
                Return mTipe
            End Get
            Set(ByVal value As String)
                mTipe = value
            End Set
        End Property
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()

        End Sub

    End Class
#End Region

#End Region

#Region " Exists Command "

    ''' <summary>
    ''' Sent through DataPortal.Execute: mId travels in with the command and mExists comes back
    ''' filled in by DataPortal_Execute.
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
            ' No row makes ExecuteScalar return Nothing, which converts to 0 and leaves Exists
            ' False; a row with Id 5 gives 5 and sets it True.
            Dim sql As String = "SELECT Id FROM MST_TBL_TIPE WHERE Id = @Id"
            If Database.getMode = DatabaseMode.sqlserver Then
                Using connection As _
                  New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand
                        With command
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            Dim nr As Long = Convert.ToInt64(.ExecuteScalar())
                            mExists = nr > 0

                        End With
                    End Using
                End Using
            Else
                Using connection As New OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As OleDbCommand = connection.CreateCommand
                        With command
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            Dim nr As Long = Convert.ToInt64(.ExecuteScalar())
                            mExists = nr > 0

                        End With
                    End Using
                End Using
            End If

        End Sub
    End Class
#End Region
End Class
