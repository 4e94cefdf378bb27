Imports Csla
Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Editable user record built on the CSLA business base. Factory methods send Criteria objects
''' through the data portal, which calls the private DataPortal_ methods below to load, insert,
''' update or delete one MST_TBL_User row. The four mutable fields are both the state that callers
''' edit and the values those methods write back.
''' </summary>
<Serializable()> _
Public Class User
    Inherits BusinessBase(Of User)

#Region " Semua Kode Disini Tidak Dapat Diedit Secara Manual dalam Region Ini "
    ''' <summary>
    ''' All four permission checks return True unconditionally, so any caller may create, fetch,
    ''' edit or delete users.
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

#Region " InValid dan IsDirty "
    ''' <summary>
    ''' Delegates straight to the base class, so validity comes only from rules added in
    ''' AddBusinessRules, and none are added there.
    ''' </summary>
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return MyBase.IsValid
        End Get
    End Property

    ''' <summary>
    ''' Delegates to the base flag, which PropertyHasChanged sets; DataPortal_Update reads it to
    ''' decide whether to run the UPDATE at all.
    ''' </summary>
    Public Overrides ReadOnly Property IsDirty() As Boolean
        Get
            Return MyBase.IsDirty

        End Get
    End Property
#End Region
#Region " Pembuatan Instance Objek User "

    ''' <summary>
    ''' Runs DataPortal_Create with Id 0, so a fresh user reports Id 0 rather than the field default
    ''' of -1 until an insert assigns the real key.
    ''' </summary>
    Public Shared Function NewUser() As User
        Return DataPortal.Create(Of User)(New Criteria(0))
    End Function

    ''' <summary>
    ''' The given Id is only stored on the new object; DataPortal_Insert still overwrites it with
    ''' max(Id)+1 before writing.
    ''' </summary>
    Public Shared Function NewUser(ByVal Id As Long) As User
        Return DataPortal.Create(Of User)(New Criteria(Id))
    End Function
#End Region
#Region " Get user by criteria "
    ''' <summary>
    ''' Loads by primary key; DataPortal_Fetch throws DataException "User not found" when no row
    ''' matches.
    ''' </summary>
    Public Shared Function GetUser(ByVal Id As Long) As User
        Return DataPortal.Fetch(Of User)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Loads by Pengguna and Katakunci from the CriteriaInfo; when set, this branch takes
    ''' precedence over any Id in DataPortal_Fetch.
    ''' </summary>
    Public Shared Function GetUser(ByVal CriteriaInfo As CriteriaInfo) As User
        Return DataPortal.Fetch(Of User)(New Criteria(CriteriaInfo))
    End Function
#End Region
#Region " - Overriden Save - "
    ''' <summary>
    ''' Narrows the base Save to return User; the data portal can hand back a different instance, so
    ''' callers should keep the returned object.
    ''' </summary>
    Public Overloads Overrides Function Save() As User
        Return MyBase.Save()
    End Function
#End Region
#End Region
#Region " Kode Yang Dapat Diedit Secara Manual dalam Region ini "
#Region " Members dan Properties "
    ''' <summary>
    ''' Holds -1 until a create, fetch or insert sets it, and it is the key used by update and
    ''' self-delete.
    ''' </summary>
    Private mId As Long = -1
    ''' <summary>
    ''' Marks Id as the primary key and identity column for data-binding designers.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            ' Passing True makes the check throw instead of returning False when reading is
            ' denied; no roles are added in AddAuthorizationRules.
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    Private mNama As String = String.Empty
    Public Property Nama() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mNama
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As String)
            CanWriteProperty(True)
            ' Comparing first means assigning the same value leaves the object clean, so an
            ' unchanged user skips the UPDATE.
            If Not mNama.Equals(Value) Then
                mNama = Value
                ' Marks the object dirty and raises the change notification, which later makes
                ' Save route to DataPortal_Update or DataPortal_Insert.
                PropertyHasChanged()
            End If
        End Set
    End Property

    Private mPengguna As String = String.Empty
    Public Property Pengguna() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mPengguna
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As String)
            CanWriteProperty(True)
            If Not mPengguna.Equals(Value) Then
                mPengguna = Value
                PropertyHasChanged()
            End If
        End Set
    End Property

    Private mKatakunci As String = String.Empty
    Public Property Katakunci() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mKatakunci
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As String)
            CanWriteProperty(True)
            If Not mKatakunci.Equals(Value) Then
                mKatakunci = Value
                PropertyHasChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain number; the read-only UserInfo exposes a KelompokUser string instead.
    ''' </summary>
    Private mIdKelompokUser As Long = -1
    Public Property IdKelompokUser() As Long
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mIdKelompokUser
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As Long)
            CanWriteProperty(True)
            If Not mIdKelompokUser.Equals(Value) Then
                mIdKelompokUser = Value
                PropertyHasChanged()
            End If
        End Set
    End Property
#End Region
#Region " Implementasi dari SmartPart "
    ''' <summary>
    ''' CSLA uses this value as the object's identity, so two User objects with the same mId compare
    ''' as equal.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function
#End Region
#Region " Menambahkan Ketentuan Sah dari Objek "
    ''' <summary>
    ''' No validation rules are registered, so the CheckRules call in DataPortal_Create finds
    ''' nothing to break and IsValid stays True.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()

    End Sub
#End Region
#Region " Authorization Rules "
    Protected Overrides Sub AddAuthorizationRules()
    End Sub
#End Region
#Region " Constructor "
    ''' <summary>
    ''' The private constructor forces creation through NewUser, GetUser or the data portal.
    ''' </summary>
    Private Sub New()
        ' Mencegah Agar Objek Ini Tidak Dapat Di Instansiasi dengan Klausa "New".
        ' Dengan Private Constructor Menyebabkan Logika Pembuatan Objek 
        ' Terpusat Pada Static method "NewUser"
    End Sub
#End Region
#Region " Data Portal "
    ''' <summary>
    ''' Carries either an Id or a CriteriaInfo to the data portal; it must be Serializable because
    ''' it may cross to a remote portal.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' Stays -1 when the object is built from a CriteriaInfo, so the credential path never
        ''' depends on it.
        ''' </summary>
        Public Id As Long = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New()
            ' Defaul Constructor
        End Sub

        Public Sub New(ByVal Id As Long)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub
    End Class
#Region " Creating A New Object "
    ''' <summary>
    ''' RunLocal makes the portal run this on the calling side, with no database access.
    ''' </summary>
    <RunLocal()> _
        Private Sub DataPortal_Create(ByVal Criteria As Criteria)
        ' Copies the Id from the factory call, for example 0 from NewUser() or 7 from NewUser(7).
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub
#End Region
#Region " Fetching An Existing Object "
    ''' <summary>
    ''' Reads only the first matching row, filling all five fields from it.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        Dim sqlstr As String = "SELECT * FROM MST_TBL_User Where id=@Id"
        Dim sqlstr1 As String = "SELECT * FROM MST_TBL_User Where pengguna=@Pengguna and katakunci=@Katakunci"


        ' Database.getMode selects SqlClient or OleDb; both branches use the same connection
        ' string and SQL text, so an edit to one branch should be mirrored in the other.
        If Database.getMode = DatabaseMode.sqlserver Then
            Using sqlconn As SqlConnection = New SqlConnection(Database.connRealEstate6)
                sqlconn.Open()
                Using sqlcomm As SqlCommand = sqlconn.CreateCommand
                    With sqlcomm
                        .CommandType = CommandType.Text
                        ' Credentials win over Id: a Criteria built from a CriteriaInfo always
                        ' takes the Pengguna/Katakunci query.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .CommandText = sqlstr1
                            ' OleDb binds parameters by position, not by name, so Pengguna must be
                            ' added before Katakunci to match the order of the placeholders.
                            .Parameters.AddWithValue("@Pengguna", Criteria.CriteriaInfo.Pengguna)
                            .Parameters.AddWithValue("@Katakunci", Criteria.CriteriaInfo.Katakunci)
                        Else
                            .CommandText = sqlstr
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        ' The SafeDataReader wrapper lets GetString return String.Empty for
                        ' database nulls.
                        Using dr As Data.SafeDataReader = New Data.SafeDataReader(.ExecuteReader)
                            ' An empty result raises a DataException, so GetUser never returns an
                            ' unfilled object.
                            If Not dr.Read() Then Throw New DataException("User not found")
                            With dr
                                ' The indexer returns Object, which is converted implicitly to
                                ' Long here and for IdKelompokUser.
                                mId = dr("Id")
                                mNama = .GetString("Nama")
                                mPengguna = .GetString("Pengguna")
                                mKatakunci = .GetString("Katakunci")
                                mIdKelompokUser = dr("IdKelompokUser")
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using oleconn As OleDbConnection = New OleDbConnection(Database.connRealEstate6)
                oleconn.Open()
                Using olecomm As OleDbCommand = oleconn.CreateCommand
                    With olecomm
                        .CommandType = CommandType.Text
                        ' Same precedence as the SqlClient branch: a CriteriaInfo overrides the
                        ' Id.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .CommandText = sqlstr1
                            .Parameters.AddWithValue("@Pengguna", Criteria.CriteriaInfo.Pengguna)
                            .Parameters.AddWithValue("@Katakunci", Criteria.CriteriaInfo.Katakunci)
                        Else
                            .CommandText = sqlstr
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        ' The reader handling matches the SqlClient branch line for line.
                        Using dr As Data.SafeDataReader = New Data.SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("User not found")
                            With dr
                                mId = dr("Id")
                                mNama = .GetString("Nama")
                                mPengguna = .GetString("Pengguna")
                                mKatakunci = .GetString("Katakunci")
                                mIdKelompokUser = dr("IdKelompokUser")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub
#End Region
#Region " Inserting A New Object "
    ''' <summary>
    ''' TransactionScope wraps the key lookup and the INSERT in one ambient transaction.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim sqlstr As String = "INSERT INTO MST_TBL_User (Id,Nama,Pengguna,Katakunci,IdKelompokUser) Values (@id,@Nama,@Pengguna,@Katakunci,@IdKelompokUser)"

        ' The new key is read before the INSERT opens its connection: the highest existing Id plus
        ' one, so a table whose maximum is 41 gives 42.
        Call GetUserID()

        ' The provider choice matches DataPortal_Fetch, so a row written here can be read back
        ' through the same mode.
        If Database.getMode = DatabaseMode.sqlserver Then
            Using sqlconn As SqlConnection = New SqlConnection(Database.connRealEstate6)
                sqlconn.Open()
                Using sqlcomm As SqlCommand = sqlconn.CreateCommand
                    With sqlcomm
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        ' The parameters follow the column list, which matters for OleDb's
                        ' positional binding.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Pengguna", mPengguna)
                        .Parameters.AddWithValue("@Katakunci", mKatakunci)
                        .Parameters.AddWithValue("@IdKelompokUser", mIdKelompokUser)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using oleconn As OleDbConnection = New OleDbConnection(Database.connRealEstate6)
                oleconn.Open()
                Using olecomm As OleDbCommand = oleconn.CreateCommand
                    With olecomm
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        ' The OleDb copy keeps the same order as the VALUES list.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Pengguna", mPengguna)
                        .Parameters.AddWithValue("@Katakunci", mKatakunci)
                        .Parameters.AddWithValue("@IdKelompokUser", mIdKelompokUser)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub
#End Region
#Region " Updating An Existing Object "
    ''' <summary>
    ''' Runs for objects that are neither new nor marked for deletion; the Where clause targets the
    ''' row by mId.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_Update()
        Dim sqlstr As String = "UPDATE MST_TBL_User SET " & _
        "Nama=@Nama," & _
        "Pengguna=@Pengguna," & _
        "Katakunci=@Katakunci," & _
        "idKelompokUser=@IdKelompokUser " & _
        "Where id=@Id"
        ' The connection is opened even when nothing has changed; only the command below depends
        ' on the dirty flag.
        If Database.getMode = DatabaseMode.sqlserver Then
            Using sqlconn As SqlConnection = New SqlConnection(Database.connRealEstate6)
                sqlconn.Open()
                ' A clean object runs no UPDATE, so Save on an unchanged user costs a connection
                ' but writes nothing.
                If MyBase.IsDirty Then
                    Using sqlcomm As SqlCommand = sqlconn.CreateCommand
                        With sqlcomm
                            .CommandType = CommandType.Text
                            .CommandText = sqlstr
                            .Parameters.AddWithValue("@Nama", mNama)
                            .Parameters.AddWithValue("@Pengguna", mPengguna)
                            .Parameters.AddWithValue("@Katakunci", mKatakunci)
                            .Parameters.AddWithValue("@IdKelompokUser", mIdKelompokUser)
                            ' @Id is added last because it is the last placeholder, which keeps
                            ' OleDb's positional binding aligned with SET ... Where.
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else
            Using oleconn As OleDbConnection = New OleDbConnection(Database.connRealEstate6)
                oleconn.Open()
                ' Same dirty check as the SqlClient branch.
                If MyBase.IsDirty Then
                    Using olecomm As OleDbCommand = oleconn.CreateCommand
                        With olecomm
                            .CommandType = CommandType.Text
                            .CommandText = sqlstr
                            .Parameters.AddWithValue("@Nama", mNama)
                            .Parameters.AddWithValue("@Pengguna", mPengguna)
                            .Parameters.AddWithValue("@Katakunci", mKatakunci)
                            .Parameters.AddWithValue("@IdKelompokUser", mIdKelompokUser)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        End If
    End Sub
#End Region
#Region " Deleting An Existing object "
    ''' <summary>
    ''' Invoked when Save runs on an object marked for deletion; it removes the row for the object's
    ''' own key.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        ' The Criteria is built from mId, so this path always takes the Id branch of
        ' DataPortal_Delete.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    ''' <summary>
    ''' Shared by DeleteSelf and the static DeleteUser; the SQL text deletes by Id only.
    ''' </summary>
    <Transactional(TransactionalTypes.TransactionScope)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)
        Dim sqlstr As String = "DELETE FROM MST_TBL_User WHERE Id=@Id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using sqlconn As SqlConnection = New SqlConnection(Database.connRealEstate6)
                sqlconn.Open()
                Using sqlcomm As SqlCommand = sqlconn.CreateCommand
                    With sqlcomm
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Pengguna", Criteria.CriteriaInfo.Pengguna)
                            .Parameters.AddWithValue("@Katakunci", Criteria.CriteriaInfo.Katakunci)
                            .Parameters.AddWithValue("@IdKelompokUser", Criteria.CriteriaInfo.IdKelompokUser)
                        Else
                            ' The Id branch is the one DeleteSelf and DeleteUser reach, because
                            ' both build Criteria from a Long.
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using oleconn As OleDbConnection = New OleDbConnection(Database.connRealEstate6)
                oleconn.Open()
                Using olecomm As OleDbCommand = oleconn.CreateCommand
                    With olecomm
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Pengguna", Criteria.CriteriaInfo.Pengguna)
                            .Parameters.AddWithValue("@Katakunci", Criteria.CriteriaInfo.Katakunci)
                            .Parameters.AddWithValue("@IdKelompokUser", Criteria.CriteriaInfo.IdKelompokUser)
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
    ''' Deletes by key without loading the user first; an Id with no row completes without an error
    ''' because ExecuteNonQuery simply affects zero rows.
    ''' </summary>
    Public Shared Sub DeleteUser(ByVal Id As Long)
        DataPortal.Delete(New Criteria(Id))
    End Sub

#End Region
#Region " Mencari Data "
    ''' <summary>
    ''' Runs an ExistsCommand against the primary key and reports whether a row with a positive Id
    ''' was found.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean
        Dim Command As New ExistsCommand(Id)
        ' The portal returns the executed command, possibly a copy, so the result must be read
        ' from the returned instance.
        Command = DataPortal.Execute(Of ExistsCommand)(Command)
        Return Command.Exists
    End Function
    ''' <summary>
    ''' Checks the credential pair; if either string is empty the command falls back to the Id query
    ''' with Id -1.
    ''' </summary>
    Public Shared Function Exists(ByVal Pengguna As String, ByVal Katakunci As String) As Boolean
        Dim Command As New ExistsCommand(Pengguna, Katakunci)
        Command = DataPortal.Execute(Of ExistsCommand)(Command)
        Return Command.Exists
    End Function
#End Region
#Region " Overrides "

    ''' <summary>
    ''' Sets mId to max(Id)+1 using its own connection, separate from the one DataPortal_Insert
    ''' opens afterwards.
    ''' </summary>
    Private Sub GetUserID()
        'Get ID for insert 
        Dim sqlstr As String = "SELECT max(Id) FROM MST_TBL_User"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As SqlConnection = New SqlConnection(Database.connRealEstate6)
                Connection.Open()
                Using comm As SqlCommand = Connection.CreateCommand
                    With comm
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        Using dr As Data.SafeDataReader = New Data.SafeDataReader(.ExecuteReader)
                            ' Only one row is read because an aggregate with no GROUP BY yields
                            ' exactly one row.
                            dr.Read()
                            With dr
                                ' Adds one to the current maximum; the result is the key passed to
                                ' the INSERT.
                                mId = dr(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using Connection As OleDbConnection = New OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                Using comm As OleDbCommand = Connection.CreateCommand
                    With comm
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        Using dr As Data.SafeDataReader = New Data.SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                mId = dr(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If

    End Sub

#End Region

    ''' <summary>
    ''' A plain value holder for lookup values, with no change tracking, passed inside Criteria to
    ''' Fetch and Delete.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        ''' <summary>
        ''' The only way to create an instance, because the constructor is private.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo
        End Function

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the other three values, Nama is read only by the CriteriaInfo branch of
        ''' DataPortal_Delete.
        ''' </summary>
        Private mNama As String = String.Empty
        Public Property Nama() As String
            Get
                Return mNama
            End Get
            Set(ByVal Value As String)
                mNama = Value
            End Set
        End Property

        ''' <summary>
        ''' Pengguna and Katakunci are the two values DataPortal_Fetch puts in its WHERE clause.
        ''' </summary>
        Private mPengguna As String = String.Empty
        Public Property Pengguna() As String
            Get
                Return mPengguna
            End Get
            Set(ByVal Value As String)
                mPengguna = Value
            End Set
        End Property

        Private mKatakunci As String = String.Empty
        Public Property Katakunci() As String
            Get
                Return mKatakunci
            End Get
            Set(ByVal Value As String)
                mKatakunci = Value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to -1, the same sentinel the User fields use.
        ''' </summary>
        Private mIdKelompokUser As Long = -1
        Public Property IdKelompokUser() As Long
            Get
                Return mIdKelompokUser
            End Get
            Set(ByVal Value As Long)
                mIdKelompokUser = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A one-shot command run through DataPortal.Execute that answers whether a matching user row
    ''' exists, without loading it.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase

        ''' <summary>
        ''' Left at -1 by the credential constructor, so the Id query run on a credential fallback
        ''' looks for Id -1.
        ''' </summary>
        Private mId As Long = -1
        Private mPengguna As String = String.Empty
        Private mKatakunci As String = String.Empty
        ''' <summary>
        ''' Stays False until DataPortal_Execute sets it, and it is the only result carried back to
        ''' the caller.
        ''' </summary>
        Private mExists As Boolean = False

        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        ''' <summary>
        ''' Id form: Pengguna and Katakunci stay empty, which routes execution to the Id query.
        ''' </summary>
        Public Sub New(ByVal Id As Long)
            Me.mId = Id
        End Sub

        ''' <summary>
        ''' Credential form: both strings must be non-empty for the credential query to run.
        ''' </summary>
        Public Sub New(ByVal Pengguna As String, ByVal Katakunci As String)
            Me.mPengguna = Pengguna
            Me.mKatakunci = Katakunci
        End Sub

        ''' <summary>
        ''' Chooses the query, then turns the first Id returned into a Boolean.
        ''' </summary>
        Protected Overrides Sub DataPortal_Execute()
            Dim sqlstr As String = "SELECT Id FROM MST_TBL_User WHERE Id = @Id"
            Dim sqlstr1 As String = "SELECT Id FROM MST_TBL_User WHERE Pengguna=@Pengguna and Katakunci=@Katakunci"
            If Database.getMode = DatabaseMode.sqlserver Then
                Using sqlconn As SqlConnection = New SqlConnection(Database.connRealEstate6)
                    sqlconn.Open()
                    Using sqlcomm As SqlCommand = sqlconn.CreateCommand
                        With sqlcomm
                            .CommandType = CommandType.Text
                            ' Both strings must be non-empty. For example, ("abc", "") fails the
                            ' test and falls through to the Id query with mId -1.
                            If mPengguna <> String.Empty And mKatakunci <> String.Empty Then
                                .CommandText = sqlstr1
                                .Parameters.AddWithValue("@Pengguna", mPengguna)
                                .Parameters.AddWithValue("@Katakunci", mKatakunci)
                            Else
                                .CommandText = sqlstr
                                .Parameters.AddWithValue("@Id", mId)
                            End If
                            ' ExecuteScalar returns Nothing when no row matches, and
                            ' Convert.ToInt64 turns that into 0.
                            Dim findId As Long = Convert.ToInt64(.ExecuteScalar())
                            ' Only a positive Id counts as found, so a stored row with Id 0 or
                            ' below also reports False.
                            mExists = (findId > 0)
                        End With
                    End Using
                End Using
            Else
                Using oleconn As OleDbConnection = New OleDbConnection(Database.connRealEstate6)
                    oleconn.Open()
                    Using olecomm As OleDbCommand = oleconn.CreateCommand
                        With olecomm
                            .CommandType = CommandType.Text
                            ' Same routing rule as the SqlClient branch.
                            If mPengguna <> String.Empty And mKatakunci <> String.Empty Then
                                .CommandText = sqlstr1
                                .Parameters.AddWithValue("@Pengguna", mPengguna)
                                .Parameters.AddWithValue("@Katakunci", mKatakunci)
                            Else
                                .CommandText = sqlstr
                                .Parameters.AddWithValue("@Id", mId)
                            End If
                            Dim findId As Long = Convert.ToInt64(.ExecuteScalar())
                            mExists = (findId > 0)
                        End With
                    End Using
                End Using
            End If
        End Sub

    End Class

#End Region

#End Region

End Class

''' <summary>
''' Read-only projection of a user row, filled from an already open SafeDataReader by the Friend
''' constructor; the Friend setters let only this assembly change it.
''' </summary>
<Serializable()> _
Public Class UserInfo
    Inherits ReadOnlyBase(Of UserInfo)

#Region " Members "

    ''' <summary>
    ''' Keeps the -1 default until the reader constructor sets it.
    ''' </summary>
    Private mId As Long = -1
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Private mNama As String = String.Empty
    Public Property Nama() As String
        Get
            Return mNama
        End Get
        Friend Set(ByVal Value As String)
            mNama = Value
        End Set
    End Property

    Private mPengguna As String = String.Empty
    Public Property Pengguna() As String
        Get
            Return mPengguna
        End Get
        Friend Set(ByVal Value As String)
            mPengguna = Value
        End Set
    End Property

    Private mKatakunci As String = String.Empty
    Public Property Katakunci() As String
        Get
            Return mKatakunci
        End Get
        Friend Set(ByVal Value As String)
            mKatakunci = Value
        End Set
    End Property

    ''' <summary>
    ''' A text value read from a KelompokUser column, so the reader passed in must expose that
    ''' column, whereas User stores the numeric IdKelompokUser.
    ''' </summary>
    Private mKelompokUser As String = String.Empty
    Public Property KelompokUser() As String
        Get
            Return mKelompokUser
        End Get
        Friend Set(ByVal Value As String)
            mKelompokUser = Value
        End Set
    End Property

#End Region
#Region " Implementasi Dari SmartPart "

    ''' <summary>
    ''' Supplies mId as the identity CSLA uses for equality.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' Returns the Id as text through an implicit Long-to-String conversion, for example "42" for
    ''' Id 42.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mId
    End Function
#End Region
#Region " Constructor "

    Private Sub New()
        ' Mencegah Agar Objek Ini Tidak Dapat Di Instansiasi dengan Klausa "New". 
    End Sub

#End Region
#Region " Data Portal "

    ''' <summary>
    ''' Reads the current row only; the caller must already have called Read and remains responsible
    ''' for the reader.
    ''' </summary>
    Friend Sub New(ByVal dr As Data.SafeDataReader)
        ' Menginisialisasi Nilai Pengguna Objek User

        With dr
            ' The indexer returns Object, converted implicitly to Long as in User's fetch.
            mId = dr("Id")
            ' GetString on SafeDataReader gives String.Empty rather than Nothing for null columns.
            mNama = .GetString("Nama")
            mPengguna = .GetString("Pengguna")
            mKatakunci = .GetString("Katakunci")
            ' This is the one column name that differs from User's fetch, which reads
            ' IdKelompokUser instead.
            mKelompokUser = .GetString("KelompokUser")
        End With
    End Sub

#End Region

End Class
