' Editable CSLA business object for one row of MST_TBL_Denah. The shared factory methods wrap an
' Id or a CriteriaInfo in the private Criteria and pass it to the DataPortal, which calls the
' matching DataPortal_Create, Fetch, Insert, Update or Delete method in this class. Each method
' that touches the database checks Database.getMode to choose SqlClient or OleDb, and opens its
' own connection from Database.connRealEstate6, so the two branches of each method must be kept in
' step. The four member fields hold the row state: fetch fills them, the property setters change
' them, and insert or update writes them back. Any Id set at creation is replaced on insert by
' GetDenahID, which must run before the INSERT parameters are built.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla
Imports Csla.Data

<Serializable()> Public Class Denah
    Inherits BusinessBase(Of Denah)

#Region "Member Vars"
    ''' <summary>
    ''' Stays -1 until DataPortal_Create copies the criteria Id in or a fetch reads the row; on
    ''' insert, GetDenahID overwrites it.
    ''' </summary>
    Private mId As Integer = -1
    Private mNama As String = String.Empty
    Private mPath As String = String.Empty
    ''' <summary>
    ''' Links the floor plan to its property; DenahList filters on this same column.
    ''' </summary>
    Private mIdProperti As Integer = -1
#End Region

#Region "Validation"

#Region "Business Rules"

    ''' <summary>
    ''' No rules are registered, so the CheckRules call in DataPortal_Create and each
    ''' PropertyHasChanged find nothing broken.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
        ' Add validation rules for properties
    End Sub

#End Region

#Region "Authorization Rules"

    Protected Overrides Sub AddAuthorizationRules()
        ' Add authorization rules 
    End Sub

    ''' <summary>
    ''' All four Can* checks return True unconditionally, so callers that consult them never block
    ''' add, get, edit or delete.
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

#End Region

#Region "Properties"
    ' Begin RO
    <System.ComponentModel.DataObjectField(True, True)> _
        Public ReadOnly Property Id() As Integer
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            ' Passing True makes CSLA throw when reading is not allowed; it finds the property
            ' name from the call stack, which is why each accessor is marked NoInlining.
            Me.CanReadProperty(True)
            Return mId
        End Get
    End Property
    ' End RO

    Public Property Nama() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            Me.CanReadProperty(True)
            Return mNama
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As String)
            Me.CanWriteProperty(True)
            ' Only a real change calls PropertyHasChanged. Assigning "A" over "A" leaves IsDirty
            ' unchanged, so an unchanged object skips the UPDATE.
            If Not String.Equals(mNama, Value) Then
                mNama = Value
                Me.PropertyHasChanged()
            End If
        End Set
    End Property

    Public Property Path() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            Me.CanReadProperty(True)
            Return mPath
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As String)
            Me.CanWriteProperty(True)
            ' String.Equals treats Nothing and empty text as different, so assigning Nothing over
            ' the empty default marks the object dirty.
            If Not String.Equals(mPath, Value) Then
                mPath = Value
                Me.PropertyHasChanged()
            End If
        End Set
    End Property

    Public Property IdProperti() As Integer
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            Me.CanReadProperty(True)
            Return mIdProperti
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As Integer)
            Me.CanWriteProperty(True)
            ' Compares by value: changing -1 to 4 marks the object dirty, while 4 to 4 does not.
            If Not mIdProperti.Equals(Value) Then
                mIdProperti = Value
                Me.PropertyHasChanged()
            End If
        End Set
    End Property

    ' Begin IsDirty and IsValid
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
    ' End IsDirty and IsValid
    ' End Properties

#End Region

#Region "BO Overrides"
    ''' <summary>
    ''' The base class uses this value as the object's identity, so it must be the mId field that
    ''' create, fetch and insert fill.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function


#End Region

#Region "Factory Methods"


    ''' <summary>
    ''' The parameterless overload creates with Id 0; either way the Id is replaced when the object
    ''' is first saved.
    ''' </summary>
    Public Shared Function NewDenah() As Denah
        Return DataPortal.Create(Of Denah)(New Criteria(0))
    End Function

    Public Shared Function NewDenah(ByVal Id As Integer) As Denah
        Return DataPortal.Create(Of Denah)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Fetches by primary key; a missing row surfaces as the DataException thrown in
    ''' DataPortal_Fetch.
    ''' </summary>
    Public Shared Function GetDenah(ByVal Id As Integer) As Denah
        Return DataPortal.Fetch(Of Denah)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Fetches by Nama, Path and IdProperti together; the criteria's Id stays -1 and is not used.
    ''' </summary>
    Public Shared Function GetDenah(ByVal CriteriaInfo As Denah.CriteriaInfo) As Denah
        Return DataPortal.Fetch(Of Denah)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes by Id without loading the object first, so DataPortal_Delete takes its Id branch.
    ''' </summary>
    Public Shared Sub DeleteDenah(ByVal Id As Integer)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' Typed wrapper over the base Save, which inserts, updates or deletes according to the
    ''' object's state and returns the object that came back from the data portal; callers should
    ''' keep that returned reference.
    ''' </summary>
    Public Overloads Overrides Function Save() As Denah
        Return MyBase.Save()
    End Function
    Private Sub New()
        ' require use of factory methods
    End Sub

#End Region

#Region "Data Access"
    ' Begin DO_Create
    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' Stays -1 when built from a CriteriaInfo; the data methods pick their branch by whether
        ''' CriteriaInfo is Nothing, not by this value.
        ''' </summary>
        Public Id As Integer = -1
        Public CriteriaInfo As Denah.CriteriaInfo

        Public Sub New(ByVal Id As Integer)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As Denah.CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
            ' just here to restrict usage of default ctor
        End Sub
    End Class

    ''' <summary>
    ''' RunLocal keeps creation on the client, so no database call happens here; it only copies the
    ''' criteria Id and runs the empty rule set.
    ''' </summary>
    <RunLocal()> _
    Private Sub DataPortal_Create(ByVal Criteria As Criteria)
        Me.mId = Criteria.Id

        ValidationRules.CheckRules()
    End Sub
    ' End DO_Create
#Region "Fetch"

    ' Begin DO_Fetch
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' The Id query is the default; a non-Nothing CriteriaInfo switches to the three-column
        ' match, and the parameters added below follow the same choice.
        Dim sql As String = "SELECT * FROM MST_TBL_Denah Where id=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Denah WHERE Nama=@Nama AND Path=@Path AND IdProperti=@IdProperti"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql

                        If Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        Else
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If

                        ' SafeDataReader gives empty text from GetString for a null Nama or Path
                        ' instead of throwing.
                        Using SDR As New SafeDataReader(.ExecuteReader)
                            ' Only the first row is read: extra rows that match the CriteriaInfo
                            ' are ignored, and no row at all raises the DataException.
                            If Not SDR.Read() Then Throw New DataException("Denah not found")
                            With SDR
                                ' Item returns an Object, which Visual Basic converts to Integer
                                ' on assignment.
                                mId = .Item("Id")
                                mNama = .GetString("Nama")
                                mPath = .GetString("Path")
                                mIdProperti = .Item("IdProperti")
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            ' Same steps as the SqlClient branch above; here the parameters are bound by position,
            ' so they are added in marker order.
            Using cn As New OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql

                        If Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        Else
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If

                        Using SDR As New SafeDataReader(.ExecuteReader)
                            If Not SDR.Read() Then Throw New DataException("Denah not found")
                            With SDR
                                mId = .Item("Id")
                                mNama = .GetString("Nama")
                                mPath = .GetString("Path")
                                mIdProperti = .Item("IdProperti")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub
    ' End DO_Fetch
#End Region

#Region "Update"


    ' Begin DO_Insert
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim sql As String = _
            "INSERT INTO MST_TBL_Denah (Id,Nama,Path,idProperti) VALUES (@Id,@Nama,@Path,@IdProperti)"
        ' Must run before the parameters are built. It sets mId to one more than the current
        ' largest Id (a maximum of 12 gives 13), replacing the Id set at creation.
        Me.GetDenahID()
        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql

                        ' mId now holds the value from GetDenahID, so the row is written with the
                        ' new key and this object keeps it afterwards.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Path", mPath)
                        .Parameters.AddWithValue("@IdProperti", mIdProperti)

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql

                        ' Added as Id, Nama, Path, IdProperti to match the INSERT column list,
                        ' because OleDb binds by position.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Path", mPath)
                        .Parameters.AddWithValue("@IdProperti", mIdProperti)

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub
    ' End DO_Insert

    ' Begin DO_Update
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        ' Parameter order matters only for the OleDb branch; SqlClient matches the markers by
        ' name.
        Dim sql As String = _
           "Update MST_TBL_Denah SET Nama=@Nama,Path=@Path,IdProperti=@IdProperti WHERE Id=@id"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                ' A clean object opens the connection but sends no command, so saving an unchanged
                ' existing object leaves the table as it was.
                If MyBase.IsDirty Then
                    Using cm As SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = System.Data.CommandType.Text
                            .CommandText = sql

                            .Parameters.AddWithValue("@Nama", mNama)
                            .Parameters.AddWithValue("@Path", mPath)
                            .Parameters.AddWithValue("@IdProperti", mIdProperti)
                            .Parameters.AddWithValue("@Id", mId)

                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else
            Using cn As New OleDbConnection(Database.connRealEstate6)
                cn.Open()
                If MyBase.IsDirty Then
                    Using cm As OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = System.Data.CommandType.Text
                            .CommandText = sql

                            ' Order Nama, Path, IdProperti, Id follows the markers in the UPDATE
                            ' text, as OLE DB binds by position.
                            .Parameters.AddWithValue("@Nama", mNama)
                            .Parameters.AddWithValue("@Path", mPath)
                            .Parameters.AddWithValue("@IdProperti", mIdProperti)
                            .Parameters.AddWithValue("@Id", mId)

                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        End If

    End Sub
    ' End DO_Update

    ' Begin DO_DeleteSelf
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        ' Reuses the by-Id delete with the current mId, so the row removed is the one this object
        ' was fetched or inserted as.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    ' Begin DO_Delete
    <Transactional(TransactionalTypes.Manual)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)
        ' The statement has only the @Id marker; both callers in this class, DeleteDenah and
        ' DataPortal_DeleteSelf, pass an Id-based criteria.
        Dim sql As String = _
            "DELETE FROM MST_TBL_Denah WHERE id=@Id"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql
                        If Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        Else
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If
                        ' The affected-row count is ignored, so deleting an Id that does not exist
                        ' finishes without error.
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql
                        If Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        Else
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub



    ''' <summary>
    ''' Runs ExistsCommand through the data portal and reads the flag from the returned object, not
    ''' from the instance passed in.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Integer) As Boolean
        Dim result As ExistsCommand
        result = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return result.Exists
    End Function

    ''' <summary>
    ''' Carries the Id to wherever the data portal runs it and carries mExists back.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase

        ' private member variables for criteria
        Private mId As Integer = -1
        ' private member variable to hold return value
        Private mExists As Boolean = False
        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        Public Sub New(ByVal Id As Integer)
            mId = Id
        End Sub

        Protected Overrides Sub DataPortal_Execute()
            ' execute sql and set return value into mExists
            Dim result As Integer
            Dim sql As String = "SELECT Id FROM MST_TBL_Denah WHERE Id = @Id"
            If Database.getMode = DatabaseMode.sqlserver Then
                Using cn As New SqlConnection(Database.connRealEstate6)
                    cn.Open()
                    Using cm As SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = System.Data.CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar returns the Id when the row exists and Nothing when it
                            ' does not. Convert.ToInt32 turns Nothing into 0, so Id 7 gives True
                            ' and a missing row gives False.
                            result = Convert.ToInt32(.ExecuteScalar)
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            Else
                Using cn As New OleDbConnection(Database.connRealEstate6)
                    cn.Open()
                    Using cm As OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = System.Data.CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            result = Convert.ToInt32(.ExecuteScalar)
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            End If

        End Sub
    End Class

#End Region

#Region "CriteriaInfo"

    ' Begin DO_CriteriaInfo

    ' If you have multiple criteria, implement a CriteriaInfo class to 
    ' move them all from client to server in a single object.
    <Serializable()> _
    Public Class CriteriaInfo
        ''' <summary>
        ''' The three values a criteria fetch matches on; each is a String that defaults to empty
        ''' text and is passed to the command unchanged.
        ''' </summary>
        Private mNama As String = String.Empty
        Private mPath As String = String.Empty
        Private mIdProperti As String = String.Empty

        Public Property Nama() As String
            Get
                Return mNama
            End Get
            Set(ByVal Value As String)
                mNama = Value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal Value As String)
                mPath = Value
            End Set
        End Property

        Public Property IdProperti() As String
            Get
                Return mIdProperti
            End Get
            Set(ByVal Value As String)
                mIdProperti = Value
            End Set
        End Property

        ''' <summary>
        ''' The private constructor makes this factory the only way to build one from outside the
        ''' class.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
            ' require use of factory method
        End Sub

    End Class

#End Region

#Region "Miscellaneous"

    ''' <summary>
    ''' Reads the current largest Id and stores it plus one in mId. It uses its own connection,
    ''' separate from the one the following INSERT opens.
    ''' </summary>
    Private Sub GetDenahID()
        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Denah"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql

                        Using SDR As New SafeDataReader(.ExecuteReader)
                            ' MAX without GROUP BY always yields exactly one row, so Read is
                            ' called without checking its result.
                            SDR.Read()
                            With SDR
                                ' Item returns an Object, so the addition relies on Visual Basic's
                                ' conversion; a stored maximum of 41 gives a new Id of 42.
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql

                        Using SDR As New SafeDataReader(.ExecuteReader)
                            SDR.Read()
                            With SDR
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub
#End Region

#End Region


End Class
