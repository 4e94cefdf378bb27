' Represents one editable row of MST_TBL_Transaksi as a CSLA business object. Factory methods hand
' a Criteria to the DataPortal, which calls the matching DataPortal_Create, DataPortal_Fetch,
' DataPortal_Insert, DataPortal_Update or DataPortal_Delete method below. Every data method reads
' Database.getMode to choose between an OleDb and a SqlClient connection. Each method opens its
' own connection from Database.connRealEstate6, so no connection or transaction is shared between
' calls. A new row gets its Id from GetTransaksiID just before the INSERT. Exists and
' UseOnProperty are shared queries that answer without loading an object.
Imports System.Data.OleDb
Imports Csla.Data
Imports System.Data.SqlClient
Imports Csla

''' <summary>
''' Serializable lets the CSLA DataPortal copy the object to an application server and back when
''' data access runs remotely.
''' </summary>
<Serializable()> _
Public Class Transaksi
    Inherits BusinessBase(Of Transaksi)
#Region "Binding Variabel"
    ''' <summary>
    ''' mId starts at -1, so an object that was never created or fetched carries no table key.
    ''' DataPortal_Create replaces it with the criteria Id, and DataPortal_Insert replaces it again
    ''' with max(Id)+1.
    ''' </summary>
    Private mId As Int64 = -1
    Private mTransaksi As String = String.Empty
#End Region

#Region "Binding Properties"
    ''' <summary>
    ''' DataObjectField(True, True) marks Id as the primary key and an identity column for
    ''' data-bound designers. It has no setter because the value comes only from the data methods.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Int64
        Get
            ' CanReadProperty(True) makes CSLA throw when the authorization rules deny reading.
            ' AddAuthorizationRules registers none, so the check does not restrict reads here.
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    Public Property Transaksi() As String
        Get
            CanReadProperty(True)
            Return mTransaksi
        End Get
        Set(ByVal value As String)
            CanWriteProperty(True)
            ' Comparing first keeps an unchanged assignment from marking the object dirty, so a
            ' later Save skips the UPDATE.
            If Not mTransaksi.Equals(value) Then
                mTransaksi = value
                ' PropertyHasChanged marks the object dirty, reruns the validation rules for this
                ' property and raises PropertyChanged for bound controls.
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
    ''' CSLA uses this value to identify the object, so the key returned here is mId, whatever state
    ''' the object is in.
    ''' </summary>
    Protected Overloads Overrides Function GetIdValue() As Object
        Return mId
    End Function
#End Region

#Region "Validation Rules"

    ''' <summary>
    ''' No rules are registered, so ValidationRules.CheckRules in DataPortal_Create has nothing to
    ''' check and any Transaksi text, including an empty one, is accepted.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()

    End Sub
#End Region

#Region "Authorization Rules"

    Protected Overrides Sub AddAuthorizationRules()

    End Sub

    ''' <summary>
    ''' These checks return True unconditionally, and nothing in this class calls them before using
    ''' the DataPortal.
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
    ''' Creates a new object with Id 0 without touching the database. The Id is only a placeholder
    ''' until Save runs DataPortal_Insert, which assigns max(Id)+1.
    ''' </summary>
    Public Shared Function NewTransaksi() As Transaksi
        Return DataPortal.Create(Of Transaksi)(New Criteria(0))
    End Function

    ''' <summary>
    ''' DataPortal_Create stores the given Id, but DataPortal_Insert overwrites it from
    ''' GetTransaksiID when the object is saved as new.
    ''' </summary>
    Public Shared Function NewTransaksi(ByVal Id As Int64) As Transaksi
        Return DataPortal.Create(Of Transaksi)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Loads one row by Id. DataPortal_Fetch throws DataException when no row matches.
    ''' </summary>
    Public Shared Function GetTransaksi(ByVal Id As Int64) As Transaksi
        Return DataPortal.Fetch(Of Transaksi)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Looks the row up by its Transaksi text instead of its Id. If several rows share the text,
    ''' only the first row the reader returns is loaded.
    ''' </summary>
    Public Shared Function GetTransaksi(ByVal CriteriaInfo As CriteriaInfo) As Transaksi
        Return DataPortal.Fetch(Of Transaksi)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes the row directly without fetching it first. The affected-row count from
    ''' ExecuteNonQuery is ignored, so a missing Id raises no error.
    ''' </summary>
    Public Shared Sub DeleteTransaksi(ByVal Id As Int64)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' CSLA's Save calls Insert, Update or DeleteSelf depending on IsNew and IsDeleted. It returns
    ''' the object that came back from the data portal, so callers keep the returned instance.
    ''' </summary>
    Public Overloads Overrides Function Save() As Transaksi
        Return MyBase.Save()
    End Function
#End Region

#Region "Exists"

    ''' <summary>
    ''' Sends an ExistsCommand through the data portal and reads the answer from the command object
    ''' it returns.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Int64) As Boolean
        Dim result As ExistsCommand = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return result.Exists
    End Function

    ''' <summary>
    ''' A CSLA command object. The constructor carries the Id to the data portal, DataPortal_Execute
    ''' fills mExists there, and the whole object travels back to Exists.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase
        Dim mId As Int64 = -1
        Dim mExists As Boolean = False
        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property
        Public Sub New(ByVal Id As Int64)
            mId = Id
        End Sub
            Protected Overrides Sub DataPortal_Execute()
                ' Selects the Id itself. ExecuteScalar returns the first column of the first row,
                ' or Nothing when no row matches.
                Dim sql As String = "SELECT Id FROM MST_TBL_Transaksi WHERE Id = @Id"
                If Not Database.getMode = DatabaseMode.sqlserver Then
                Using cnn As New OleDbConnection(Database.connRealEstate6)
                    cnn.Open()
                    Using cmd As OleDbCommand = cnn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            ' If Id 5 is present, the scalar is 5 and mExists becomes True. With
                            ' no match, the scalar is Nothing, Convert.ToInt32 turns it into 0,
                            ' and mExists stays False.
                            Dim result As Long = Convert.ToInt32(.ExecuteScalar)
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
                Else
                    ' Runs the same query through SqlClient when Database.getMode reports SQL
                    ' Server. Apart from the provider, this branch matches the OleDb one.
                    Using cnn As New SqlConnection(Database.connRealEstate6)
                        cnn.Open()
                        Using cmd As SqlCommand = cnn.CreateCommand
                            With cmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Parameters.AddWithValue("@Id", mId)
                                Dim result As Long = Convert.ToInt32(.ExecuteScalar)
                                mExists = (result > 0)
                            End With
                        End Using
                    End Using
                End If
            End Sub
    End Class
#End Region

#Region "Constructor"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Carries either an Id or a CriteriaInfo to the data portal. The data methods test
    ''' CriteriaInfo for Nothing to decide whether to search by Transaksi text or by Id.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' Stays -1 when the CriteriaInfo constructor is used, because that constructor fills only
        ''' CriteriaInfo.
        ''' </summary>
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
    ''' Search object for GetTransaksi(CriteriaInfo). The private constructor means callers obtain
    ''' instances only through NewCriteriaInfo.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mTransaksi As String = String.Empty
        Public Property Transaksi() As String
            Set(ByVal value As String)
                mTransaksi = value
            End Set
            Get
                Return mTransaksi
            End Get
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()

        End Sub

    End Class
#End Region

#Region "Data Access"
    ''' <summary>
    ''' RunLocal keeps creation on the client, since it needs no database access. CheckRules runs
    ''' the empty rule set so the broken-rule state starts consistent.
    ''' </summary>
    <RunLocal()> _
    Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' The default query searches by Id. A non-Nothing CriteriaInfo swaps in the search by
        ' Transaksi text, and the parameter added below follows the same test, so the SQL and its
        ' parameter match.
        Dim sql As String = "SELECT * FROM MST_TBL_TRANSAKSI WHERE Id=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_TRANSAKSI WHERE Transaksi=@Transaksi"
        If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6())
            cnn.Open()
            Using cmd As OleDbCommand = cnn.CreateCommand()
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If Not Criteria.CriteriaInfo Is Nothing Then
                        .Parameters.AddWithValue("@Transaksi", Criteria.CriteriaInfo.Transaksi)
                    Else
                        .Parameters.AddWithValue("@Id", Criteria.Id)
                    End If
                    ' SafeDataReader returns default values for database nulls, so a null
                    ' Transaksi column becomes an empty string instead of an exception.
                    Using dr As New SafeDataReader(.ExecuteReader)
                        ' Only the first row is read. A missing row is reported as a DataException
                        ' rather than as an empty object.
                        If Not dr.Read() Then Throw New DataException("Transaksi not found")
                        With dr
                            mId = dr.GetInt32("Id")
                            mTransaksi = dr.GetString("Transaksi")
                        End With
                    End Using
                End With
            End Using
        End Using

        Else
            Using cnn As New SqlConnection(Database.connRealEstate6())
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand()
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Transaksi", Criteria.CriteriaInfo.Transaksi)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Transaksi not found")
                            With dr
                                mId = dr.GetInt32("Id")
                                mTransaksi = dr.GetString("Transaksi")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' With manual transactions, CSLA opens no transaction around this method. GetTransaksiID and
    ''' the INSERT therefore run on separate connections with nothing tying them together.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim sql As String = "INSERT INTO MST_TBL_Transaksi (ID,Transaksi) values (@Id,@Transaksi)"
        ' The new Id is computed before the INSERT. For example, if the highest existing Id is 12,
        ' mId becomes 13 and is written with the row.
        GetTransaksiID()
If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6)
            cnn.Open()
            Using cmd As OleDbCommand = cnn.CreateCommand
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' OleDb binds parameters by position rather than by name, so they are added in
                    ' the order their placeholders appear in the INSERT text.
                    .Parameters.AddWithValue("@Id", mId)
                    .Parameters.AddWithValue("@Transaksi", mTransaksi)
                    .ExecuteNonQuery()
                End With

            End Using
        End Using
Else
        Using cnn As New SqlConnection(Database.connRealEstate6)
            cnn.Open()
            Using cmd As SqlCommand = cnn.CreateCommand
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", mId)
                    .Parameters.AddWithValue("@Transaksi", mTransaksi)
                    .ExecuteNonQuery()
                End With

            End Using
        End Using
End If
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        ' Transaksi is placed before Id in the SQL, and the parameters are added in that same
        ' order. The OleDb branch depends on this because it binds by position.
        Dim sql As String = "UPDATE MST_TBL_Transaksi SET Transaksi=@Transaksi WHERE Id=@Id"
If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6)
            cnn.Open()
            ' Skips the UPDATE when no property has changed since the last fetch or save. The
            ' connection is still opened in that case.
            If Me.IsDirty Then
                Using cmd As OleDbCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Transaksi", mTransaksi)
                        .Parameters.AddWithValue("@Id", mId)
                        .ExecuteNonQuery()
                    End With
                End Using
            End If
            End Using
        Else
            Using cnn As New SqlConnection(Database.connRealEstate6)
                cnn.Open()
                If Me.IsDirty Then
                    Using cmd As SqlCommand = cnn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Transaksi", mTransaksi)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
    End If

    End Sub

    ''' <summary>
    ''' Deleting a loaded object reuses the Criteria-based delete, passing the object's own Id.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Overloads Sub DataPortal_Delete(ByVal Criteria As Criteria)
        ' Both callers, DeleteTransaksi and DataPortal_DeleteSelf, build the Criteria from an Id.
        ' CriteriaInfo is therefore Nothing here, and the @Id parameter is the one added.
        Dim sql As String = "DELETE FROM MST_TBL_Transaksi Where Id =@id"
        If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6)
            cnn.Open()
            Using cmd As OleDbCommand = cnn.CreateCommand
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If Not Criteria.CriteriaInfo Is Nothing Then
                        .Parameters.AddWithValue("@Transaksi", Criteria.CriteriaInfo.Transaksi)
                    Else
                        .Parameters.AddWithValue("@Id", Criteria.Id)
                    End If
                    .ExecuteNonQuery()
                End With
            End Using
        End Using
        Else
            Using cnn As New SqlConnection(Database.connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Transaksi", Criteria.CriteriaInfo.Transaksi)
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

#Region " Private "
    ''' <summary>
    ''' Computes the next Id as the highest existing Id plus one. It reads the single aggregate row
    ''' and stores the result straight into mId for DataPortal_Insert.
    ''' </summary>
    Private Sub GetTransaksiID()
        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Transaksi"
        If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6())
            cnn.Open()
            Using cmd As OleDbCommand = cnn.CreateCommand()
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    Using dr As New SafeDataReader(.ExecuteReader)
                        dr.Read()
                        With dr
                            ' For example, with max(Id) = 12 the reader yields 12, the sum is 13,
                            ' and CLng stores it in the Int64 field.
                            mId = CLng(dr(0) + 1)
                        End With
                    End Using
                End With
            End Using
        End Using
Else
        Using cnn As New SqlConnection(Database.connRealEstate6())
            cnn.Open()
            Using cmd As SqlCommand = cnn.CreateCommand()
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    Using dr As New SafeDataReader(.ExecuteReader)
                        dr.Read()
                        With dr
                            mId = CLng(dr(0) + 1)
                        End With
                    End Using
                End With
            End Using
        End Using
End If
    End Sub

    ''' <summary>
    ''' Reports whether any MST_TBL_Properti row refers to the given id through its IdTransaksi
    ''' column. No object is loaded.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim Sql As String = "SELECT IdTransaksi FROM MST_TBL_Properti WHERE IdTransaksi = @Id"
        If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6())
        cnn.Open()
        Using cmd As OleDbCommand = cnn.CreateCommand
            With cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Parameters.AddWithValue("@Id", id)
                ' ExecuteScalar yields the matching IdTransaksi, or Nothing when no row matches.
                ' Nothing converts to 0, so the result is True only for a positive matching id.
                Dim ret As Long = Convert.ToInt64(.ExecuteScalar)
                Return (ret > 0)
            End With
        End Using
    End Using
        Else
            Using cnn As New SqlConnection(Database.connRealEstate6())
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Parameters.AddWithValue("@Id", id)
                        Dim ret As Long = Convert.ToInt64(.ExecuteScalar)
                        Return (ret > 0)
                    End With
                End Using
            End Using
        End If
    End Function
#End Region
End Class
