' Loads, creates, saves and deletes one search price range record (a Keterangan with a HargaMin
' and a HargaMax) as an editable CSLA business object. The shared factory methods build a private
' Criteria and pass it to the DataPortal, which calls the matching DataPortal_ method. Save sends
' the object to insert, update or delete-self according to its new, dirty and deleted state. Each
' data method picks SQL Server or OleDb from Database.getMode, opens its own connection from
' Database.connRealEstate6 and runs a text command against MST_TBL_HargaPencarian. Criteria
' carries either an Id or a CriteriaInfo, and the fetch picks its WHERE clause by which one is
' set, while ExistsCommand checks an Id without loading the object.
Imports Csla
Imports Csla.DataPortal
Imports Csla.Data

Imports System.Data
Imports System.Data.SqlClient


<Serializable()> Public Class HargaPencarian
    Inherits BusinessBase(Of HargaPencarian)

    ''' <summary>
    ''' Starts at -1 until Create copies the criteria Id, or Fetch or Insert stores the database
    ''' key; GetIdValue returns it, so it is the object's identity.
    ''' </summary>
    Private mId As Long = -1
    Private mKeterangan As String = String.Empty
    Private mHargaMin As Long = -1
    Private mHargaMax As Long = -1


    'PROPERTY- PROPERTY HARGA PENCARIAN
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        Get
            ' CanReadProperty(True) throws instead of returning False when reading is not allowed,
            ' so a getter never returns a value the caller may not read.
            Me.CanReadProperty(True)
            Return mId
        End Get
    End Property

    Public Property Keterangan() As String
        Get
            Me.CanReadProperty(True)
            Return mKeterangan
        End Get
        Set(ByVal Value As String)
            Me.CanWriteProperty(True)
            ' Only a real change calls PropertyHasChanged, which marks the object dirty, reruns
            ' rules for the property and raises PropertyChanged; assigning the same text leaves
            ' IsDirty as it was, so Update can skip the write.
            If Not String.Equals(mKeterangan, Value) Then
                mKeterangan = Value
                Me.PropertyHasChanged()
            End If
        End Set
    End Property

    Public Property HargaMin() As Long
        Get
            Me.CanReadProperty(True)
            Return mHargaMin
        End Get
        Set(ByVal Value As Long)
            Me.CanWriteProperty(True)
            ' Long.Equals compares values, so setting 500 over 500 neither dirties the object nor
            ' raises PropertyChanged.
            If Not mHargaMin.Equals(Value) Then
                mHargaMin = Value
                Me.PropertyHasChanged()
            End If
        End Set
    End Property

    Public Property HargaMax() As Long
        Get
            Me.CanReadProperty(True)
            Return mHargaMax
        End Get
        Set(ByVal Value As Long)
            Me.CanWriteProperty(True)
            If Not mHargaMax.Equals(Value) Then
                mHargaMax = Value
                Me.PropertyHasChanged()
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

    '*****//Harga Pencarian Business Rules //***//

    Protected Overrides Function GetIdValue() As Object
        ' CSLA uses this value for equality, so two instances with the same mId compare equal;
        ' every unsaved object from NewHargaPencarian() has Id 0.
        Return mId
    End Function

    ''' <summary>
    ''' No rules are registered, so CheckRules in DataPortal_Create finds nothing to break and
    ''' IsValid stays True.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
    End Sub


    Protected Overrides Sub AddAuthorizationRules()
    End Sub

    ''' <summary>
    ''' Each permission check returns True with no role test, so UI code that asks before acting
    ''' always goes ahead.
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
    ''' Criteria(0) gives the new object Id 0, not the field default -1; DataPortal_Create runs
    ''' locally and does not touch the database.
    ''' </summary>
    Public Shared Function NewHargaPencarian() As HargaPencarian
        Return DataPortal.Create(Of HargaPencarian)(New Criteria(0))
    End Function

    ''' <summary>
    ''' The given Id is only copied into the new object; Insert does not send it, and after Save the
    ''' database-assigned key replaces it.
    ''' </summary>
    Public Shared Function NewHargaPencarian(ByVal Id As Long) As HargaPencarian
        Return DataPortal.Create(Of HargaPencarian)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Raises the DataException from DataPortal_Fetch, through the DataPortal, when no row has this
    ''' Id.
    ''' </summary>
    Public Shared Function GetHargaPencarian(ByVal Id As Long) As HargaPencarian
        Return DataPortal.Fetch(Of HargaPencarian)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Matches Keterangan, HargaMin and HargaMax exactly; when several rows match, the first row
    ''' the reader returns is loaded.
    ''' </summary>
    Public Shared Function GetHargaPencarian(ByVal CriteriaInfo As CriteriaInfo) As HargaPencarian
        Return DataPortal.Fetch(Of HargaPencarian)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes by Id without loading the object; a missing Id affects no rows and raises no error.
    ''' </summary>
    Public Shared Sub DeleteHargaPencarian(ByVal Id As Long)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' The base Save calls DataPortal_Insert for a new object, DataPortal_Update for an existing
    ''' one and DataPortal_DeleteSelf when it is marked deleted, then returns the object the portal
    ''' sends back, which callers must use in place of the old reference.
    ''' </summary>
    Public Overrides Function Save() As HargaPencarian
        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' The DataPortal creates instances through this parameterless constructor before it calls a
    ''' DataPortal_ method.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' RunLocal keeps creation on the client, because it only copies the Id and checks rules.
    ''' </summary>
    <RunLocal()> _
    Private Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Criteria.Id is ignored whenever CriteriaInfo is set, because the three-value query
        ' replaces the Id query.
        Dim cmdText As String = "SELECT * FROM MST_TBL_HargaPencarian WHERE ID=@Id"
        If Criteria.CriteriaInfo IsNot Nothing Then cmdText = "SELECT * FROM MST_TBL_HargaPencarian WHERE Keterangan=@Keterangan AND HargaMin=@HargaMin AND HargaMax=@HargaMax"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            .Parameters.AddWithValue("@Keterangan", Criteria.CriteriaInfo.Keterangan)

                            .Parameters.AddWithValue("@HargaMin", Criteria.CriteriaInfo.HargaMin)

                            .Parameters.AddWithValue("@HargaMax", Criteria.CriteriaInfo.HargaMax)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)

                            ' When no row matches, a not-found error is thrown instead of
                            ' leaving defaults.
                            If Not dr.Read() Then Throw New DataException("HargaPencarian not found")
                            With dr
                                mId = CLng(.Item("Id"))
                                ' SafeDataReader.GetString returns an empty string for a database
                                ' null, so mKeterangan is never Nothing after a fetch.
                                mKeterangan = .GetString("Keterangan")
                                mHargaMin = CLng(.Item("HargaMin"))
                                mHargaMax = CLng(.Item("HargaMax"))

                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            ' OleDb binds parameters by position, not by name, so they are added in the order
            ' their markers appear in cmdText.
            Using cn As New OleDb.OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            .Parameters.AddWithValue("@Keterangan", Criteria.CriteriaInfo.Keterangan)

                            .Parameters.AddWithValue("@HargaMin", Criteria.CriteriaInfo.HargaMin)

                            .Parameters.AddWithValue("@HargaMax", Criteria.CriteriaInfo.HargaMax)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("HargaPencarian not found")
                            With dr
                                mId = CLng(.Item("Id"))
                                mKeterangan = .GetString("Keterangan")
                                mHargaMin = CLng(.Item("HargaMin"))
                                mHargaMax = CLng(.Item("HargaMax"))
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Manual means the DataPortal opens no transaction; the insert and the identity read run as
    ''' separate statements on one connection.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        ' Id is left out of the column list so the database assigns it; @@IDENTITY then reads back
        ' the key this connection's INSERT made.
        Dim cmdText As String = "INSERT INTO MST_TBL_HargaPencarian " & _
"(Keterangan,HargaMin,Hargamax) " & _
"values " & _
"(@Keterangan,@HargaMin,@HargaMax)"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText

                        ' Id is not sent; the three values follow the order of the column list,
                        ' which the OleDb branch depends on.
                        .Parameters.AddWithValue("@Keterangan", mKeterangan)

                        .Parameters.AddWithValue("@HargaMin", mHargaMin)

                        .Parameters.AddWithValue("@HargaMax", mHargaMax)

                        'NOTE kalo Id autonum tidak perlu parameterized
                        .ExecuteNonQuery()
                        ' The same command object is reused for the identity query, so the insert
                        ' parameters are removed first.
                        .Parameters.Clear()
                        .CommandText = "SELECT @@IDENTITY"
                        ' The scalar is converted to Int32 and widened into mId; for example, a
                        ' new key of 42 makes Id 42, and later updates and deletes target that
                        ' row.
                        mId = Convert.ToInt32(.ExecuteScalar())
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText

                        .Parameters.AddWithValue("@Keterangan", mKeterangan)

                        .Parameters.AddWithValue("@HargaMin", mHargaMin)

                        .Parameters.AddWithValue("@HargaMax", mHargaMax)

                        'NOTE kalo Id autonum tidak perlu parameterized
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                        .CommandText = "SELECT @@IDENTITY"
                        mId = Convert.ToInt32(.ExecuteScalar())
                    End With
                End Using
            End Using
        End If
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        ' Writes all three values whenever the object is dirty, whichever one changed, and matches
        ' the row by mId.
        Dim cmdText As String = "UPDATE MST_TBL_HargaPencarian SET " & _
                                "Keterangan=@Keterangan," & _
                                "HargaMin=@HargaMin," & _
                                "HargaMax=@HargaMax" & _
                                " WHERE Id=@Id"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                ' A clean object skips the command, so saving an unchanged object opens a
                ' connection but writes nothing.
                If MyBase.IsDirty Then
                    Using cm As SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = cmdText

                            .Parameters.AddWithValue("@Keterangan", mKeterangan)

                            .Parameters.AddWithValue("@HargaMin", mHargaMin)

                            .Parameters.AddWithValue("@HargaMax", mHargaMax)

                            ' @Id is added last because its marker comes last in cmdText, and
                            ' OleDb binds by that order.
                            .Parameters.AddWithValue("@Id", mId)

                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(Database.connRealEstate6)
                cn.Open()
                If MyBase.IsDirty Then
                    Using cm As OleDb.OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = cmdText

                            .Parameters.AddWithValue("@Keterangan", mKeterangan)

                            .Parameters.AddWithValue("@HargaMin", mHargaMin)

                            .Parameters.AddWithValue("@HargaMax", mHargaMax)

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
        ' Reuses the Id-based delete, so deleting a loaded object and calling DeleteHargaPencarian
        ' run the same statement.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)

        ' Both callers, DeleteHargaPencarian and DataPortal_DeleteSelf, build Criteria from an Id,
        ' so the Id branch below is the path they take.
        Dim cmdText As String = "DELETE " & _
        "FROM MST_TBL_HargaPencarian " & _
        "Where Id =@id"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            .Parameters.AddWithValue("@Keterangan", Criteria.CriteriaInfo.Keterangan)

                            .Parameters.AddWithValue("@HargaMin", Criteria.CriteriaInfo.HargaMin)

                            .Parameters.AddWithValue("@HargaMax", Criteria.CriteriaInfo.HargaMax)

                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            .Parameters.AddWithValue("@Keterangan", Criteria.CriteriaInfo.Keterangan)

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
    ''' DataPortal.Execute runs ExistsCommand, possibly on the application server, and returns the
    ''' executed command, whose Exists flag is read here.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean
        Return DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id)).Exists
    End Function


#Region "Criteria_CriteriaInfo"

    ''' <summary>
    ''' Built from a CriteriaInfo, Id stays -1; built from an Id, CriteriaInfo stays Nothing. The
    ''' data methods choose their branch by whether CriteriaInfo is Nothing.
    ''' </summary>
    <Serializable()> Private Class Criteria

        Public Id As Long = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal Id As Long)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
            'Do Nothing
        End Sub
    End Class

    ''' <summary>
    ''' Holds values for an exact-match lookup; the private constructor forces creation through
    ''' NewCriteriaInfo, and fields left unset are sent as empty text and -1.
    ''' </summary>
    <Serializable()> Public Class CriteriaInfo
        Private mKeterangan As String = String.Empty
        Private mHargaMin As Long = -1
        Private mHargaMax As Long = -1

        Public Property Keterangan() As String
            Get
                Return mKeterangan
            End Get
            Set(ByVal Value As String)
                mKeterangan = Value
            End Set
        End Property

        Public Property HargaMin() As Long
            Get
                Return mHargaMin
            End Get
            Set(ByVal Value As Long)
                mHargaMin = Value
            End Set
        End Property

        Public Property HargaMax() As Long
            Get
                Return mHargaMax
            End Get
            Set(ByVal Value As Long)
                mHargaMax = Value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
            'nothing to do
        End Sub

    End Class

#End Region 'criteria, criteria info

#Region "ExistsCommand"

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

            Dim cmdText As String = "SELECT Id FROM MST_TBL_HargaPencarian WHERE Id = @Id"

            If Database.getMode = DatabaseMode.sqlserver Then
                Using cn As New SqlConnection(Database.connRealEstate6)
                    cn.Open()
                    Using cm As SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = cmdText
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar returns Nothing when no row matches, and
                            ' Convert.ToInt32 turns Nothing into 0, so a missing Id gives False; a
                            ' found Id 15 gives 15 > 0 and True, while a stored Id of 0 or less
                            ' would also read as False.
                            Dim result As Long = Convert.ToInt32(.ExecuteScalar)
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            Else
                Using cn As New OleDb.OleDbConnection(Database.connRealEstate6)
                    cn.Open()
                    Using cm As OleDb.OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = cmdText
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

End Class
