' Keeps the master list of districts (id plus name) in MST_TBL_DAERAH and offers create, fetch,
' insert, update, delete and existence checks through the CSLA data portal. Every data method
' first asks Database.getMode and then runs the same SQL through either SqlClient or OleDb against
' the Database.connRealEstate6 connection string. The Criteria and CriteriaInfo classes carry the
' lookup key to the data portal, and ExistsCommand answers existence queries without loading a
' full object. New rows get their Id from GetDaerahID just before the INSERT runs. DaerahInfo is a
' read-only view filled from an already positioned data reader.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla
''' <summary>
''' Business class ini dimaksudkan untuk menyimpan datamaster daerah (kecamatan untuk aplikasi realestate)
''' </summary>
<Serializable()> _
Public Class Daerah
    Inherits Csla.BusinessBase(Of Daerah)

#Region " Business Methods "

    ''' <summary>
    ''' Starts at -1 so an instance that was never created or fetched holds no real key;
    ''' DataPortal_Create, DataPortal_Fetch and GetDaerahID overwrite it.
    ''' </summary>
    Private mId As Long = -1
    Private mDaerah As [String] = String.Empty

    ''' <summary>
    ''' Marks Id as the primary key and identity column for designers that bind to this object as a
    ''' data source.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        Get
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    ''' <summary>
    ''' Passing True to CanReadProperty and CanWriteProperty makes CSLA throw rather than return
    ''' False when the caller is not allowed to access the property.
    ''' </summary>
    Public Property Daerah() As [String]
        Get
            CanReadProperty(True)
            Return mDaerah
        End Get
        Set(ByVal Value As [String])
            CanWriteProperty(True)
            ' Assigning the value the property already holds leaves the object clean; only a real
            ' change calls PropertyHasChanged, which marks it dirty and raises change
            ' notification.
            If Not String.Equals(mDaerah, Value) Then
                mDaerah = Value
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
    ''' CSLA uses this value as the object's identity, so it is the database Id once the object has
    ''' been created or fetched.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

#End Region

#Region " Validation Rules "

    ''' <summary>
    ''' No rules are registered here, so ValidationRules.CheckRules in DataPortal_Create finds
    ''' nothing broken and a new object counts as valid.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
    End Sub
#End Region

#Region " Authorization Rules "

    Protected Overrides Sub AddAuthorizationRules()
    End Sub

    ''' <summary>
    ''' All four Can*Object checks return True unconditionally, so callers are never blocked from
    ''' adding, getting, editing or deleting.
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
    ''' Creates the object with Id 0. DataPortal_Insert replaces that value with max(Id)+1 when the
    ''' object is saved.
    ''' </summary>
    Public Shared Function NewDaerah() As Daerah
        Return DataPortal.Create(Of Daerah)(New Criteria(0))
    End Function

    ''' <summary>
    ''' The Id given here is only kept until the first save, because DataPortal_Insert calls
    ''' GetDaerahID and overwrites mId before it writes.
    ''' </summary>
    Public Shared Function NewDaerah(ByVal Id As Long) As Daerah
        Return DataPortal.Create(Of Daerah)(New Criteria(Id))
    End Function

    Public Shared Function GetDaerah(ByVal Id As Long) As Daerah
        Return DataPortal.Fetch(Of Daerah)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Looks the record up by the Id held in the CriteriaInfo; the Daerah text it carries is added
    ''' as a parameter but the query matches only on Id.
    ''' </summary>
    Public Shared Function GetDaerah(ByVal CriteriaInfo As CriteriaInfo) As Daerah
        Return DataPortal.Fetch(Of Daerah)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes by key straight away, without loading the object first.
    ''' </summary>
    Public Shared Sub DeleteDaerah(ByVal Id As Long)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    Public Overrides Function Save() As Daerah
        Return MyBase.Save()
    End Function

    Private Sub New()
        ' Prevent direct creation
    End Sub

    ''' <summary>
    ''' RunLocal makes CSLA run this create on the client, so building a new object needs no
    ''' database round trip.
    ''' </summary>
    <Csla.RunLocal()> _
    Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    ''' <summary>
    ''' Loads exactly one row by Id. When the criteria carries a CriteriaInfo its Id is used and
    ''' Criteria.Id stays -1; otherwise Criteria.Id is used.
    ''' </summary>
    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        Dim CmdText As String = "SELECT * FROM MST_TBL_DAERAH WHERE Id=@Id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As SqlCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.CriteriaInfo.Id)
                            .Parameters.AddWithValue("@Daerah", Criteria.CriteriaInfo.Daerah)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            ' No matching row is reported as not found, before any column is read.
                            If Not dr.Read() Then Throw New DataException("Daerah not found")
                            With dr
                                ' SafeDataReader.GetString returns an empty string for a NULL
                                ' name, so mDaerah is never Nothing after a fetch.
                                mId = CType(.Item("Id"), Long)
                                mDaerah = .GetString("Daerah")
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.CriteriaInfo.Id)
                            .Parameters.AddWithValue("@Daerah", Criteria.CriteriaInfo.Daerah)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Daerah not found")
                            With dr
                                mId = CType(.Item("Id"), Long)
                                mDaerah = .GetString("Daerah")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' EnterpriseServices makes CSLA run the insert inside a distributed COM+ transaction.
    ''' </summary>
    <Csla.Transactional(Csla.TransactionalTypes.EnterpriseServices)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim CmdText As [String] = "INSERT INTO MST_TBL_DAERAH (Id,Daerah) " & _
            "VALUES (@Id,@Daerah)"
        ' The new key is read on its own connection before the INSERT. For example, if the highest
        ' Id in the table is 41, the row is written with Id 42.
        Call GetDaerahID()
        If Database.getMode() = DatabaseMode.sqlserver Then
            Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As SqlCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Daerah", mDaerah)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Daerah", mDaerah)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only the name is updated; the Id in the WHERE clause is never changed.
    ''' </summary>
    <Csla.Transactional(Csla.TransactionalTypes.EnterpriseServices)> _
    Protected Overrides Sub DataPortal_Update()
        Dim CmdText As [String] = "UPDATE MST_TBL_Daerah SET Daerah=@Daerah " & _
            "WHERE Id=@Id"
        If Database.getMode() = DatabaseMode.sqlserver Then
            Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                ' A clean object sends no UPDATE, although the connection has already been opened.
                If Me.IsDirty Then
                    Using cmd As SqlCommand = connRealEstate6.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = CmdText
                            .Parameters.AddWithValue("@Daerah", mDaerah)
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar runs the UPDATE here; its return value is ignored.
                            .ExecuteScalar()
                        End With
                    End Using
                End If
            End Using
        Else
            Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                If Me.IsDirty Then
                    Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = CmdText
                            .Parameters.AddWithValue("@Daerah", mDaerah)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteScalar()
                        End With
                    End Using
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Delegates to the criteria-based delete, using the object's current Id as the key.
    ''' </summary>
    <Csla.Transactional(Csla.TransactionalTypes.EnterpriseServices)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        DataPortal_Delete(New Criteria(mId))
    End Sub

    ''' <summary>
    ''' Deletes by the CriteriaInfo Id when one is present, otherwise by Criteria.Id. If no row has
    ''' that Id, the command deletes nothing and no error is raised.
    ''' </summary>
    <Csla.Transactional(Csla.TransactionalTypes.EnterpriseServices)> _
    Private Overloads Sub DataPortal_Delete(ByVal Criteria As Criteria)
        Dim CmdText As [String] = "DELETE FROM MST_TBL_Daerah WHERE Id=@Id"
        If Database.getMode() = DatabaseMode.sqlserver Then
            Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As SqlCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.CriteriaInfo.Id)
                            .Parameters.AddWithValue("@Daerah", Criteria.CriteriaInfo.Daerah)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Id", Criteria.CriteriaInfo.Id)
                            .Parameters.AddWithValue("@Daerah", Criteria.CriteriaInfo.Daerah)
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
    ''' Runs ExistsCommand through the data portal and returns only its boolean result, so no Daerah
    ''' object is loaded.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean

        Dim result As ExistsCommand = _
            DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return result.Exists

    End Function

    ''' <summary>
    ''' Carries the Id to the data portal and brings back mExists. It must stay serializable so it
    ''' can cross a remote data portal.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits Csla.CommandBase

        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        Private mId As Long = -1
        Private mExists As Boolean = False

        Public Sub New(ByVal Id As Long)
            mId = Id
        End Sub

        Protected Overrides Sub DataPortal_Execute()
            Dim CmdText As [String] = "SELECT Id FROM MST_TBL_Daerah WHERE Id = @Id"
            If Database.getMode() = DatabaseMode.sqlserver Then
                Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                    connRealEstate6.Open()
                    Using cmd As SqlCommand = connRealEstate6.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = CmdText
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar returns the first column of the first row, which is
                            ' the matching Id, or Nothing when no row matches;
                            ' Convert.ToInt64(Nothing) gives 0. For example, an existing Id 7
                            ' yields 7 and so True, while a missing Id yields 0 and so False.
                            ' Because of this test, an existing row whose Id is 0 or negative also
                            ' yields False.
                            Dim res As Long = Convert.ToInt64(.ExecuteScalar)
                            mExists = res > 0
                        End With
                    End Using
                End Using
            Else
                Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
                    connRealEstate6.Open()
                    Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = CmdText
                            .Parameters.AddWithValue("@Id", mId)
                            Dim res As Long = Convert.ToInt64(.ExecuteScalar)
                            mExists = res > 0
                        End With
                    End Using
                End Using
            End If
        End Sub

    End Class

#End Region
    ''' <summary>
    ''' criteria adalah kelas kriteria yang dikirim ke dalam business class untuk eksekusi operasi CRUD
    ''' </summary>
#Region " Criteria "

    ''' <summary>
    ''' Holds either a numeric Id or a CriteriaInfo, depending on which constructor built it. The
    ''' data methods check CriteriaInfo first, so when it is set, Criteria.Id is left at -1 and
    ''' ignored.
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
    ''' A public, serializable key holder that callers fill through NewCriteriaInfo and the property
    ''' setters, then pass to GetDaerah.
    ''' </summary>
    <Serializable()> Public Class CriteriaInfo
        Private mId As Long = -1
        Private mDaerah As [String] = String.Empty
        Public Property Id() As Long
            Get
                Return mId
            End Get
            Set(ByVal Value As Long)
                mId = Value
            End Set
        End Property
        Public Property Daerah() As [String]
            Get
                Return mDaerah
            End Get
            Set(ByVal Value As [String])
                mDaerah = Value
            End Set
        End Property
        ''' <summary>
        ''' This is the only way to get an instance from outside, because the constructor is
        ''' private; Id starts at -1 and Daerah starts empty.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function
        Private Sub New()
        End Sub
    End Class

#End Region

    ''' <summary>
    ''' Sets mId to one more than the highest Id currently stored. Only DataPortal_Insert calls it,
    ''' just before writing the row.
    ''' </summary>
    Private Sub GetDaerahID()
        Dim CmdText As [String] = "SELECT max(Id) FROM MST_TBL_DAERAH"
        If Database.getMode() = DatabaseMode.sqlserver Then
            Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As SqlCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                ' The max value read on the line before plus one becomes the new
                                ' key; for example, 41 becomes 42.
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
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
    ''' Reports whether any row in MST_TBL_Properti refers to this district through IdDaerah, so a
    ''' caller can check for references before deleting the district.
    ''' </summary>
    Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim CmdText As [String] = "SELECT IdDaerah FROM MST_TBL_Properti WHERE IdDaerah = @Id"
        If Database.getMode() = DatabaseMode.sqlserver Then
            Using connRealEstate6 As New SqlConnection(Database.connRealEstate6)
                connRealEstate6.Open()
                Using cmd As SqlCommand = connRealEstate6.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = CmdText
                        .Parameters.AddWithValue("@Id", id)
                        Dim res As Long = Convert.ToInt64(.ExecuteScalar)
                        ' In SqlServer mode the function returns here, so the OleDb block below
                        ' runs only in the other mode.
                        Return res > 0
                    End With
                End Using
            End Using
        End If
        ' The same test as above, run through OleDb: a non-zero first IdDaerah value counts as in
        ' use, and no row gives 0, which means False.
        Using connRealEstate6 As New OleDbConnection(Database.connRealEstate6)
            connRealEstate6.Open()
            Using cmd As OleDbCommand = connRealEstate6.CreateCommand
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = CmdText
                    .Parameters.AddWithValue("@Id", id)
                    Dim res As Long = Convert.ToInt64(.ExecuteScalar)
                    Return res > 0
                End With
            End Using
        End Using
    End Function
End Class
''' <summary>
''' Bussiness class untuk menampilkan info dari data master Daerah.
''' Tujuan pembuatan info class ini adalah untuk menampilkan daerah tertentu
''' tanpa perlu bantuan anak
''' </summary>
<Serializable()> Public Class DaerahInfo
    Inherits Csla.ReadOnlyBase(Of DaerahInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Same defaults as in Daerah: -1 and an empty name until the reader constructor or a
    ''' same-assembly setter fills them.
    ''' </summary>
    Private mId As Long = -1
    Private mDaerah As [String] = String.Empty

    ''' <summary>
    ''' The setters are Friend, so code in this assembly can fill the object while it stays
    ''' read-only to outside callers.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property Daerah() As [String]
        Get
            Return mDaerah
        End Get
        Friend Set(ByVal Value As [String])
            mDaerah = Value
        End Set
    End Property

    ''' <summary>
    ''' CSLA uses this value as the object's identity, so it is the Id read from the row.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' Returns the Id converted to text, not the name; for example, Id 12 is shown as "12".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mId
    End Function

#End Region

#Region " Factory Methods "

    Private Sub New()
        ' require use of factory methods 
    End Sub

    ''' <summary>
    ''' Copies the Id and name from the row the reader is on now. The caller must have called Read
    ''' first and keeps ownership of the reader.
    ''' </summary>
    Friend Sub New(ByVal dr As Csla.Data.SafeDataReader)
        With dr
            mId = CType(.Item("Id"), Long)
            mDaerah = .GetString("Daerah")
        End With
    End Sub

#End Region

End Class
