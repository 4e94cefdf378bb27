' Holds one editable row of MST_TBL_Hadap as a CSLA business object that does its own data access.
' The shared factory methods build a Criteria and hand it to DataPortal, which calls the matching
' private DataPortal_ routine. Save then sends a new or changed object on to DataPortal_Insert or
' DataPortal_Update. Every data routine checks getMode() and runs the same SQL against
' connRealEstate6 through either SqlClient or OleDb. A new row gets its Id from GetHadapID, which
' reads the current maximum just before the insert, while Exists and UseOnProperty answer lookups
' without loading an object.
Imports Csla
Imports Csla.Data
<Serializable()> _
Public Class Hadap
    Inherits BusinessBase(Of Hadap)

#Region "Business Methods "
    'private fields
    Private mId As Int64 = -1
    ''' <summary>
    ''' Starts as empty text, so a new direction has no name yet.
    ''' </summary>
    Private mHadap As String = String.Empty

    ''' <summary>
    ''' Marks Id as the key for data-bound designers. It is read-only because only the data routines
    ''' set mId: -1 at first, the Criteria Id after DataPortal_Create, the stored value after a
    ''' fetch, and max(Id)+1 after an insert.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Int64
        Get
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    ''' <summary>
    ''' CanReadProperty(True) and CanWriteProperty(True) throw instead of returning False when the
    ''' property may not be touched. AddAuthorizationRules adds no rules, so what they allow comes
    ''' from the base class.
    ''' </summary>
    Public Property Hadap() As String
        Get
            CanReadProperty(True)
            Return mHadap
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)
            ' The shared String.Equals also accepts Nothing on either side. Assigning the same
            ' text leaves the object clean, while different text is stored and PropertyHasChanged
            ' marks the object dirty, so a later Save writes it.
            If Not String.Equals(mHadap, Value) Then
                mHadap = Value
                PropertyHasChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsValid and IsDirty only pass through to the base class. With no rules added in
    ''' AddBusinessRules, no rule of this class can make IsValid False.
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

    ''' <summary>
    ''' Supplies mId as the identity value the base class asks for, so two unsaved objects both
    ''' still at -1 report the same value.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function
#End Region

#Region "Validation Rules"
    ''' <summary>
    ''' No validation rules are registered, so the CheckRules call in DataPortal_Create finds
    ''' nothing to break. Any Hadap text is accepted, including empty text.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
    End Sub
#End Region

#Region "Authorization Rules "
    Protected Overrides Sub AddAuthorizationRules()
    End Sub

    ''' <summary>
    ''' These four checks return True unconditionally, so callers that consult them before acting
    ''' are never refused here.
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

#Region "Factory Methods "
    ''' <summary>
    ''' Both overloads create through DataPortal_Create. The Id given, or 0, is only a starting
    ''' value, because DataPortal_Insert replaces mId with max(Id)+1 before writing.
    ''' </summary>
    Public Shared Function NewHadap() As Hadap
        Return DataPortal.Create(Of Hadap)(New Criteria(0))
    End Function

    Public Shared Function NewHadap(ByVal Id As Int64) As Hadap
        Return DataPortal.Create(Of Hadap)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Fetches by key. DataPortal_Fetch throws a DataException when no row has that Id.
    ''' </summary>
    Public Shared Function GetHadap(ByVal Id As Int64) As Hadap
        Return DataPortal.Fetch(Of Hadap)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Fetches by name. A Criteria built from CriteriaInfo keeps Id at -1, so DataPortal_Fetch
    ''' searches on Hadap instead and loads the first matching row.
    ''' </summary>
    Public Shared Function GetHadap(ByVal CriteriaInfo As CriteriaInfo) As Hadap
        Return DataPortal.Fetch(Of Hadap)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes by key without loading the object first. An Id that does not exist raises no error,
    ''' because the DELETE simply affects no rows.
    ''' </summary>
    Public Shared Sub DeleteHadap(ByVal Id As Int64)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' Overridden only to return the Hadap type. The base Save chooses insert, update or delete
    ''' from the object's state and returns the object that comes back from the data portal.
    ''' </summary>
    Public Overrides Function Save() As Hadap
        Return MyBase.Save()
    End Function
#End Region

#Region "Constructor "
    Public Sub New()
    End Sub
#End Region

#Region "Data Access Portal "
    ''' <summary>
    ''' RunLocal keeps creation on the client, since creating needs no database. It only records the
    ''' Criteria Id and runs the rules.
    ''' </summary>
    <RunLocal()> _
    Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        Dim sql As String = "SELECT * FROM MST_TBL_Hadap WHERE Id=@id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Hadap WHERE Hadap=@Hadap"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Hadap", Criteria.CriteriaInfo.Hadap)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            ' A missing row is an error rather than an empty object, so callers
                            ' get a DataException instead of an object left at Id -1.
                            If Not dr.Read() Then Throw New DataException("Hadap not found")
                            With dr
                                mId = CLng(dr.Item("Id"))
                                mHadap = .GetString("Hadap")
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            ' This branch mirrors the SqlClient one. OleDb binds parameters by position, and each
            ' query here has a single placeholder, so the names do not matter.
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Hadap", Criteria.CriteriaInfo.Hadap)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Hadap not found")
                            With dr
                                mId = CLng(dr.Item("Id"))
                                mHadap = .GetString("Hadap")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' With the Manual transaction type the data portal opens no transaction. GetHadapID and the
    ''' INSERT use separate connections, and each one commits on its own.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim sql As String = "INSERT INTO MST_TBL_Hadap (Id,Hadap) values (@Id,@Hadap)"
        ' This must run before the parameters are built, because it overwrites mId. For example, a
        ' table whose highest Id is 7 gives the new row Id 8, whatever Id the object was created
        ' with.
        GetHadapID()
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Hadap", mHadap)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' Parameters are added in the order Id, Hadap to match the placeholders,
                        ' which OleDb needs because it binds by position.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Hadap", mHadap)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        Dim sql As String = "UPDATE MST_TBL_Hadap SET Hadap=@Hadap WHERE Id=@Id"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                ' A clean object opens the connection but sends no command, so its row is left
                ' untouched.
                If MyBase.IsDirty Then
                    Using cm As SqlClient.SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Hadap", mHadap)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                If MyBase.IsDirty Then
                    Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' @Hadap is added before @Id because SET comes before WHERE in the
                            ' SQL. Swapping them would make OleDb bind the Id value to the Hadap
                            ' column.
                            .Parameters.AddWithValue("@Hadap", mHadap)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        End If
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        ' Deleting a loaded object reuses the keyed delete with the object's own mId.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
      Private Overloads Sub DataPortal_Delete(ByVal Criteria As Criteria)
        ' Removes at most the row whose Id matches. DeleteHadap and DataPortal_DeleteSelf both
        ' pass a Criteria built from an Id.
        Dim sql As String = "DELETE FROM MST_TBL_Hadap Where Id =@id"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Hadap", Criteria.CriteriaInfo.Hadap)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Hadap", Criteria.CriteriaInfo.Hadap)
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
    ''' Carries either an Id or a CriteriaInfo to the data portal, and is Serializable so the portal
    ''' can move it between processes. Built from CriteriaInfo, Id stays -1; built from an Id,
    ''' CriteriaInfo stays Nothing. DataPortal_Fetch uses this to tell the two cases apart.
    ''' </summary>
    <Serializable()> _
      Private Class Criteria
        Public Id As Int64 = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal Id As Int64)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Public holder for a Hadap search value. Its private constructor forces callers through
    ''' NewCriteriaInfo, and mHadap starts empty, so an unset value searches for empty text.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mHadap As String = String.Empty

        Public Property Hadap() As String
            Get
                Return mHadap
            End Get
            Set(ByVal value As String)
                mHadap = value
            End Set
        End Property


        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Runs the existence check through DataPortal.Execute. mId is the key being asked about, and
    ''' mExists is filled in during execution and read back by the shared Exists function.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase
        Private mId As Int64 = -1
        Private mExists As Boolean = False

        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        Public Sub New(ByVal Id As Int64)
            mId = Id
        End Sub

        ''' <summary>
        ''' Uses the same provider switch as the other data routines. It sets mExists rather than
        ''' returning a value, because the command object itself carries the result back.
        ''' </summary>
        Protected Overrides Sub DataPortal_Execute()
            Dim sql As String = "SELECT Id FROM MST_TBL_Hadap WHERE Id = @Id"
            If getMode() = DatabaseMode.sqlserver Then
                Using cn As New SqlClient.SqlConnection(connRealEstate6)
                    cn.Open()
                    Using cm As SqlClient.SqlCommand = cn.CreateCommand()
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar yields the Id of the first matching row, or Nothing
                            ' when none matches, and Convert turns Nothing into 0. So a found Id 5
                            ' gives 5 and True, and no row gives 0 and False.
                            Dim result As Int64 = Convert.ToInt32(.ExecuteScalar())
                            mExists = result > 0
                        End With
                    End Using
                End Using
            Else
                Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                    cn.Open()
                    Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand()
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            Dim result As Int64 = Convert.ToInt32(.ExecuteScalar())
                            mExists = result > 0
                        End With
                    End Using
                End Using
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Sends a new ExistsCommand through the data portal and reads Exists from the command object
    ''' the portal returns, not from the one passed in.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Int64) As Boolean
        Dim cmd = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return cmd.Exists
    End Function
    ''' <summary>
    ''' Sets mId to one more than the largest Id in the table. It is Private and called only from
    ''' DataPortal_Insert.
    ''' </summary>
    Private Sub GetHadapID()
        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Hadap"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                ' dr.Item(0) is the max(Id) value, and 1 is added before CLng. A
                                ' highest Id of 12 therefore gives the new Id 13.
                                mId = CLng(dr.Item(0) + 1)
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                mId = CLng(dr.Item(0) + 1)
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If

    End Sub
    ''' <summary>
    ''' Tells whether any MST_TBL_Properti row refers to this Hadap through IdHadap. It is Shared
    ''' and opens its own connection directly, without the data portal. ExecuteScalar returns the
    ''' first IdHadap found or Nothing, and Convert.ToInt64 maps Nothing to 0, so no referencing row
    ''' gives False.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim strsql As String = "SELECT IdHadap FROM MST_TBL_Properti WHERE IdHadap = @Id"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Parameters.AddWithValue("@Id", id)
                        Dim rst As Long = Convert.ToInt64(.ExecuteScalar)
                        ' Returning from inside the Using blocks still disposes the command and
                        ' closes the connection.
                        Return rst > 0
                    End With
                End Using
            End Using
        Else
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Parameters.AddWithValue("@Id", id)
                        Dim rst As Long = Convert.ToInt64(.ExecuteScalar)
                        Return rst > 0
                    End With
                End Using
            End Using
        End If
    End Function
#End Region

End Class
