Imports Csla
Imports Csla.Data
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Editable status. Save runs DataPortal_Insert for a new object, DataPortal_Update for a changed
''' one and DataPortal_DeleteSelf for one marked deleted.
''' </summary>
<Serializable()> _
Public Class Status
    Inherits BusinessBase(Of Status)

#Region "Business Methods"

    ''' <summary>
    ''' Starts at -1 and keeps it only for an object built with New(). DataPortal_Create copies the
    ''' criteria Id here, DataPortal_Fetch loads it from the row and DataPortal_Insert replaces it
    ''' through GetStatusID. GetIdValue hands this value to the CSLA base class as the object's
    ''' identity.
    ''' </summary>
    Private mId As Long = -1

    ''' <summary>
    ''' The empty default gives the setter's mStatus.Equals call an instance to run on before any
    ''' value is assigned.
    ''' </summary>
    Private mStatus As String = String.Empty

    ''' <summary>
    ''' DataObjectField(True, True) marks Id as primary key and identity for data-binding designers.
    ''' The property has no setter, so only the data portal methods in this class change mId.
    ''' </summary>
    <DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            ' CanReadProperty(True) finds the property name from the call stack. This is why these
            ' accessors carry NoInlining.
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    ''' <summary>
    ''' This is the only editable field. Both accessors pass through CSLA's per-property
    ''' authorization, and AddAuthorizationRules registers no rules for that check to apply.
    ''' </summary>
    Public Property Status() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mStatus
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal value As String)
            CanWriteProperty(True)
            ' Only a real change marks the object dirty. Assigning the same text leaves IsDirty
            ' unchanged.
            If Not mStatus.Equals(value) Then
                mStatus = value
                ' PropertyHasChanged marks the object dirty, reruns validation for this property
                ' and raises PropertyChanged for bound controls. With no business rules added,
                ' validation finds nothing broken.
                PropertyHasChanged()
            End If
        End Set
    End Property

#End Region

#Region "Validation Rules"
    ''' <summary>
    ''' Both overrides only return the base value. IsValid stays True here because AddBusinessRules
    ''' registers no rules.
    ''' </summary>
    Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return MyBase.IsValid
        End Get
    End Property

    Overrides ReadOnly Property IsDirty() As Boolean
        Get
            Return MyBase.IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Returns mId, so two objects share an identity exactly when their Ids match. Before insert
    ''' that is the criteria Id, for example 0 for every object from NewStatus().
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' Empty, so the CheckRules call in DataPortal_Create and the check inside PropertyHasChanged
    ''' never record a broken rule.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()

    End Sub

#End Region

#Region "Authorization Rules"

    Protected Overrides Sub AddAuthorizationRules()

    End Sub

    ''' <summary>
    ''' Each of the four Can* checks returns True unconditionally, so a caller that asks before
    ''' adding, getting, editing or deleting is never refused.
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

#Region "Factory Methods"
    ''' <summary>
    ''' Id 0 is only a placeholder. DataPortal_Insert replaces it with the next free Id.
    ''' </summary>
    Public Shared Function NewStatus() As Status
        ' DataPortal.Create reaches the RunLocal DataPortal_Create below, which sets mId to 0. The
        ' object comes back new, so its first Save goes to DataPortal_Insert.
        Return DataPortal.Create(Of Status)(New Criteria(0))
    End Function

    ''' <summary>
    ''' The given Id is kept only until insert, which overwrites it.
    ''' </summary>
    Public Shared Function NewStatus(ByVal Id As Long) As Status
        ' Same path as NewStatus(), seeded with the given Id. For example, NewStatus(5) reports Id
        ' 5 until Save, and if the highest stored Id is then 7, the row is written with Id 8.
        Return DataPortal.Create(Of Status)(New Criteria(Id))
    End Function

    Public Shared Function GetStatus(ByVal Id As Long) As Status
        ' Runs DataPortal_Fetch with an Id criteria. A missing row raises "Status not found"
        ' rather than returning an empty object.
        Return DataPortal.Fetch(Of Status)(New Criteria(Id))
    End Function

    Public Shared Function GetStatus(ByVal CriteriaInfo As CriteriaInfo) As Status
        ' The Criteria built here keeps Id -1 and sets CriteriaInfo, which DataPortal_Fetch checks
        ' first, so the lookup is by status text. When several rows share that text, the first row
        ' read is the one loaded.
        Return DataPortal.Fetch(Of Status)(New Criteria(CriteriaInfo))
    End Function

    Public Shared Sub DeleteStatus(ByVal Id As Long)
        ' Deletes by key without fetching first. ExecuteNonQuery's row count is ignored, so an Id
        ' with no row ends without an error.
        DataPortal.Delete(New Criteria(Id))
    End Sub

    Public Overrides Function Save() As Status
        ' Save routes to insert, update or delete-self from the object's state. Callers should
        ' keep the returned instance, because the data portal may return a different object from
        ' the one saved.
        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' An object made here skips DataPortal_Create, so it keeps Id -1 and no rules are checked.
    ''' </summary>
    Public Sub New()

    End Sub
#End Region

#Region "Private Methods"


#End Region

#Region "DataPortal Methods"

    ''' <summary>
    ''' Carries either a key or a CriteriaInfo. Every data portal method tests CriteriaInfo for
    ''' Nothing first, so when both are set the text lookup wins. It is Serializable so it can
    ''' travel to a remote data portal.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' -1 is only a default. Every constructor that takes an Id overwrites it, and the
        ''' CriteriaInfo constructor leaves it unused.
        ''' </summary>
        Public Id As Long = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal Id As Long)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        ''' <summary>
        ''' Leaves Id at -1 and CriteriaInfo at Nothing, so a fetch made with it searches for Id -1.
        ''' </summary>
        Public Sub New()

        End Sub
    End Class

    ''' <summary>
    ''' A public holder for the status text used by GetStatus(CriteriaInfo). The private constructor
    ''' forces creation through NewCriteriaInfo.
    ''' </summary>
    <Serializable()> _
   Public Class CriteriaInfo
        ''' <summary>
        ''' With the empty default, an unfilled CriteriaInfo looks up rows whose Status is empty
        ''' text.
        ''' </summary>
        Private mStatus As String = String.Empty

        Public Property Status() As String
            Get
                Return mStatus
            End Get
            Set(ByVal value As String)
                mStatus = value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()

        End Sub
    End Class

    ''' <summary>
    ''' Runs on the client without a server round trip. It sets the Id and touches no database.
    ''' </summary>
    <RunLocal()> _
    Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ' Runs every registered rule once, so the broken-rule state is settled before the caller
        ' starts editing.
        Me.ValidationRules.CheckRules()
    End Sub

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)


        ' Database.getMode picks the provider: SqlClient for sqlserver and OleDb for every other
        ' mode. Both branches run the same SQL and load the fields the same way.
        Select Case Database.getMode
            ' Fields are read by column name, so the table must have Id and Status columns. Only
            ' the first row returned is used.
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        ' The key query is the default, and it is replaced when CriteriaInfo is
                        ' set. Each path adds only the one parameter that its own text uses.
                        command.CommandText = "SELECT * FROM MST_TBL_Status WHERE ID=@Id"

                        If Criteria.CriteriaInfo IsNot Nothing Then
                            command.CommandText = "SELECT * FROM MST_TBL_Status WHERE Status=@Status"
                            command.Parameters.AddWithValue("@Status", Criteria.CriteriaInfo.Status)
                        Else
                            command.Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(command.ExecuteReader)
                            ' Only the first Read is checked, so extra matching rows are never
                            ' read.
                            If Not dr.Read() Then Throw New DataException("Status not found")
                            With dr
                                ' CLng accepts whatever numeric type the provider returns for Id.
                                ' SafeDataReader.GetString turns a null Status column into empty
                                ' text rather than Nothing.
                                mId = CLng(.Item("Id"))
                                mStatus = .GetString("Status")
                            End With
                        End Using
                    End Using
                End Using
            Case Else
                ' OleDb fills placeholders by position. Each query here binds a single parameter,
                ' so the name given to AddWithValue does not affect matching.
                Using connection As New System.Data.OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As System.Data.OleDb.OleDbCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT * FROM MST_TBL_Status WHERE ID=@Id"

                        If Criteria.CriteriaInfo IsNot Nothing Then
                            command.CommandText = "SELECT * FROM MST_TBL_Status WHERE Status=@Status"
                            command.Parameters.AddWithValue("@Status", Criteria.CriteriaInfo.Status)
                        Else
                            command.Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(command.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Status not found")
                            With dr
                                mId = CLng(.Item("Id"))
                                mStatus = .GetString("Status")
                            End With
                        End Using
                    End Using
                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Manual means the data portal opens no transaction. The Id lookup and the INSERT each run on
    ''' their own connection.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        ' Must run before the parameters are bound, because it sets mId. For example, with a
        ' highest stored Id of 7 the new row gets 8.
        Call GetStatusID()
        Select Case Database.getMode
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "INSERT INTO MST_TBL_Status " & _
        "(Id,Status) values " & _
        "(@Id,@Status)"
                        ' SqlClient binds by parameter name, so in this branch the order of the
                        ' two AddWithValue calls does not matter.
                        command.Parameters.AddWithValue("@Id", mId)
                        command.Parameters.AddWithValue("@Status", mStatus)
                        ' The affected-row count is discarded, and nothing is marked here. CSLA's
                        ' Save flow clears the new and dirty flags after this method returns.
                        command.ExecuteNonQuery()

                    End Using
                End Using
            Case Else
                Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As OleDb.OleDbCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "INSERT INTO MST_TBL_Status " & _
        "(Id,Status) values " & _
        "(@Id,@Status)"
                        ' OleDb binds parameters by position, not by name, so they are added in
                        ' the same order as the placeholders in the statement.
                        command.Parameters.AddWithValue("@Id", mId)
                        command.Parameters.AddWithValue("@Status", mStatus)
                        command.ExecuteNonQuery()
                    End Using
                End Using
        End Select
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        ' Save also reaches this method for an object that is already stored, so the IsDirty check
        ' below is what skips the round trip when nothing has changed.
        Select Case Database.getMode
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    ' When nothing changed, no statement is sent, though the connection is still
                    ' opened.
                    If MyBase.IsDirty Then
                        Using command As SqlCommand = connection.CreateCommand
                            command.CommandType = CommandType.Text
                            command.CommandText = "UPDATE MST_TBL_Status " & _
            "SET Status=@Status " & _
            "WHERE Id=@Id"
                            command.Parameters.AddWithValue("@Status", mStatus)
                            ' SqlClient matches parameters by name, so binding @Id after @Status
                            ' is correct here.
                            command.Parameters.AddWithValue("@Id", mId)
                            ' The row count is ignored. If no row has this Id, nothing is updated
                            ' and no error is raised.
                            command.ExecuteNonQuery()
                        End Using
                    End If
                End Using
            Case Else
                Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    If MyBase.IsDirty Then
                        Using command As OleDb.OleDbCommand = connection.CreateCommand
                            command.CommandType = CommandType.Text
                            command.CommandText = "UPDATE MST_TBL_Status " & _
            "SET Status=@Status " & _
            "WHERE Id=@Id"
                            ' For OleDb this order must match the placeholders: @Status first,
                            ' then @Id.
                            command.Parameters.AddWithValue("@Status", mStatus)
                            command.Parameters.AddWithValue("@Id", mId)
                            ' As in the SqlClient branch, an Id with no row updates nothing
                            ' without an error.
                            command.ExecuteNonQuery()
                        End Using
                    End If
                End Using
        End Select
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        ' Deletes through the same code as DeleteStatus, keyed on this object's Id.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Overloads Sub DataPortal_Delete(ByVal Criteria As Criteria)
        ' Reached from DeleteStatus and from DataPortal_DeleteSelf. Both build the Id criteria, so
        ' callers in this class always take the Else branch that binds the key.
        Select Case Database.getMode
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "DELETE FROM MST_TBL_Status " & _
  "Where Id =@id"
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            command.Parameters.AddWithValue("@Status", Criteria.CriteriaInfo.Status)
                        Else
                            command.Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        ' The row count is ignored, so deleting an Id that no longer exists
                        ' completes quietly.
                        command.ExecuteNonQuery()
                    End Using
                End Using
            Case Else
                Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As OleDb.OleDbCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "DELETE FROM MST_TBL_Status " & _
      "Where Id =@id"
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            command.Parameters.AddWithValue("@Status", Criteria.CriteriaInfo.Status)
                        Else
                            command.Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        ' Same as the SqlClient branch, but OleDb binds the one parameter by
                        ' position.
                        command.ExecuteNonQuery()
                    End Using
                End Using
        End Select

    End Sub

    ''' <summary>
    ''' Runs through the data portal, so the check executes wherever the data portal is configured
    ''' to reach the database.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase

        ''' <summary>
        ''' Set by the constructor before the command is sent. mExists carries the answer back
        ''' inside the serialized command.
        ''' </summary>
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
        ''' The data portal calls this on the side that reaches the database. Its only output is
        ''' mExists, which Exists reads from the command that comes back.
        ''' </summary>
        Protected Overrides Sub DataPortal_Execute()
            Select Case Database.getMode
                Case DatabaseMode.sqlserver
                    Using connection As New SqlConnection(Database.connRealEstate6)
                        connection.Open()
                        Using command As SqlCommand = connection.CreateCommand
                            command.CommandType = CommandType.Text
                            command.CommandText = "SELECT Id FROM MST_TBL_Status WHERE Id = @Id"
                            command.Parameters.AddWithValue("@Id", mId)
                            ' With no matching row, ExecuteScalar returns Nothing, which converts
                            ' to 0. Exists is therefore True only when the Id is found and is
                            ' greater than 0.
                            Dim result As Long = Convert.ToInt32(command.ExecuteScalar)
                            mExists = (result > 0)

                        End Using
                    End Using
                Case Else
                    Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                        connection.Open()
                        Using command As OleDb.OleDbCommand = connection.CreateCommand
                            command.CommandType = CommandType.Text
                            command.CommandText = "SELECT Id FROM MST_TBL_Status WHERE Id = @Id"
                            command.Parameters.AddWithValue("@Id", mId)
                            ' Same conversion and rule as the SqlClient branch above.
                            Dim result As Long = Convert.ToInt32(command.ExecuteScalar)
                            mExists = (result > 0)
                        End Using
                    End Using
            End Select
        End Sub

    End Class

    ''' <summary>
    ''' Returns True when a status row with this Id is found, under the rule in ExistsCommand.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean

        Dim Result As ExistsCommand
        ' DataPortal.Execute returns the executed command, which may be a copy. Exists is
        ' therefore read from Result and not from the instance passed in.
        Result = DataPortal.Execute(New ExistsCommand(Id))
        Return Result.Exists

    End Function

    ''' <summary>
    ''' Sets mId to the highest stored Id plus one.
    ''' </summary>
    Private Sub GetStatusID()
        ' Opens its own connection, separate from the one DataPortal_Insert uses for the INSERT,
        ' so nothing ties the Id read to the row written.
        Select Case Database.getMode
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT max(Id) FROM MST_TBL_Status"
                        Using dr As New SafeDataReader(command.ExecuteReader)
                            ' An aggregate SELECT returns one row, so this Read has a row to move
                            ' to whatever the table holds.
                            dr.Read()
                            With dr
                                ' Item returns Object, so the "+ 1" is resolved at run time and
                                ' the sum is converted to Long on assignment to mId.
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End Using
                End Using
            Case Else
                Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As OleDb.OleDbCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT max(Id) FROM MST_TBL_Status"
                        Using dr As New SafeDataReader(command.ExecuteReader)
                            dr.Read()
                            With dr
                                ' Same computation as the SqlClient branch.
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End Using
                End Using
        End Select

    End Sub

    ''' <summary>
    ''' Tells whether any row of MST_TBL_Properti refers to this status Id.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        ' Takes an Integer Id, while the rest of the class uses Long. Each branch returns from
        ' inside its Using blocks, which still dispose the command and the connection.
        Select Case Database.getMode
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT IdStatus FROM MST_TBL_Properti " & _
                        "WHERE IdStatus = @Id"
                        command.Parameters.AddWithValue("@Id", id)
                        Dim rec As Long
                        ' The scalar is the first matching IdStatus, which equals id, or Nothing
                        ' when no property uses it, which converts to 0. The result is True only
                        ' for an id above 0 that some property uses.
                        rec = Convert.ToInt64(command.ExecuteScalar())
                        If rec > 0 Then
                            Return True
                        Else
                            Return False
                        End If
                    End Using
                End Using
            Case Else
                Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As OleDb.OleDbCommand = connection.CreateCommand
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT IdStatus FROM MST_TBL_Properti " & _
                        "WHERE IdStatus = @Id"
                        ' OleDb binds this single parameter by position, so its name is not used
                        ' for matching.
                        command.Parameters.AddWithValue("@Id", id)
                        Dim rec As Long
                        ' Same conversion and rule as the SqlClient branch: no matching property
                        ' row gives 0, and the result is False.
                        rec = Convert.ToInt64(command.ExecuteScalar())
                        If rec > 0 Then
                            Return True
                        Else
                            Return False
                        End If
                    End Using
                End Using
        End Select

    End Function

#End Region
End Class
