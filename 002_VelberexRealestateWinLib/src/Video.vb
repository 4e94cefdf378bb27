' Editable CSLA business object for one row of MST_TBL_Video, holding a name, a path and a
' property id. The shared factories send create, fetch and delete requests through the data portal
' with a private Criteria, which carries either an Id or a CriteriaInfo filter. Save hands the
' object to the portal, which calls DataPortal_Insert, DataPortal_Update or DataPortal_DeleteSelf
' according to its state. Every data method opens its own connection and selects SqlClient or
' OleDb through Database.getMode. An insert numbers the row one above the table's current highest
' Id, and Exists checks an Id through the nested ExistsCommand.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Transactions
Imports Csla
Imports Csla.Data
<Serializable()> _
Public Class Video
	Inherits BusinessBase(Of Video)

#Region " Business Methods "

	''' <summary>
	''' The value -1 marks an object that has no database Id yet. DataPortal_Create replaces it with
	''' the Criteria Id, and DataPortal_Insert replaces that with the generated one.
	''' </summary>
	Private mId As Integer = -1
	Private mNama As String = String.Empty
	Private  mPath as String=String.Empty
	Private mIdProperti As Integer = -1

	''' <summary>
	''' Flags Id as the primary key and identity column for data-binding designers. There is no
	''' public setter because only the data portal methods assign mId.
	''' </summary>
	<System.ComponentModel.DataObjectField(True, True)> _
	Public ReadOnly Property Id() As Integer
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Get
			' CanReadProperty(True) checks the authorization rules for this property and throws
			' when reading is denied. NoInlining keeps the getter on the call stack so CSLA can
			' work out which property is asking.
			CanReadProperty(True)
			Return mId
		End Get
	End Property

	Public Property Nama() As String
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Get
			CanReadProperty(True)
			Return mNama
		End Get
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Set(ByVal Value As String)
			CanWriteProperty(True)
			' Only a real change marks the object dirty and raises change notification. Assigning
			' the current name leaves IsDirty as it was.
			If Not mNama.Equals(Value) Then
				mNama = Value
				PropertyHasChanged()
			End If
		End Set
	End Property

	Public Property Path() As String
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Get
			CanReadProperty(True)
			Return mPath
		End Get
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Set(ByVal Value As String)
			CanWriteProperty(True)
			' Follows the same rule as Nama: an equal value causes no dirty flag and no
			' notification.
			If Not mPath .Equals(Value) Then
				mPath = Value
				PropertyHasChanged()
			End If
		End Set
	End Property

	Public Property IdProperti() As Integer
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Get
			CanReadProperty(True)
			Return mIdProperti
		End Get
		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Set(ByVal Value As Integer)
			CanWriteProperty(True)
			' Integer comparison through Equals, so writing back the same property id does not
			' mark the object dirty.
			If Not mIdProperti.Equals(Value) Then
				mIdProperti = Value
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
	''' Override this method in your derived class to return the Id property value. 
	''' </summary>
	''' <returns>
	''' The Id value.
	''' </returns>
	Protected Overrides Function GetIdValue() As Object
		' Supplies mId as the identity value CSLA uses for this object.
		Return mId
	End Function

	''' <summary>
	''' Override this method in your derived class to set up the validation rules
	''' that apply to your objects.
	''' </summary>
	Protected Overrides Sub AddBusinessRules()

	End Sub

	''' <summary>
	''' Override this method to add rules for object and property authorization.
	''' </summary>
	Protected Overrides Sub AddAuthorizationRules()

	End Sub

	''' <summary>
	''' This check and the three below it return True with no conditions, so this class refuses no
	''' caller.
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
	''' Produces a new, unsaved object with Id 0. The creation work runs locally in
	''' DataPortal_Create.
	''' </summary>
	Public Shared Function NewVideo() As Video
		Return DataPortal.Create(Of Video)(New Criteria(0))
	End Function

	''' <summary>
	''' The Id given here is kept only until the first save, because DataPortal_Insert overwrites
	''' mId with the next value from GetVideoID.
	''' </summary>
	Public Shared Function NewVideo(ByVal Id as Integer) As Video
		Return DataPortal.Create(Of Video)(New Criteria(Id))
	End Function

	''' <summary>
	''' Loads by Id. DataPortal_Fetch throws DataException when no row has that Id.
	''' </summary>
	Public Shared Function GetVideo(ByVal Id as Integer) As Video
		Return DataPortal.Fetch(Of Video)(New Criteria(Id))
	End Function

	''' <summary>
	''' Looks up by exact Nama, Path and IdProperti instead of Id. If several rows match, only the
	''' first row the reader returns is loaded.
	''' </summary>
	Public Shared Function GetVideo(ByVal CriteriaInfo as Video.CriteriaInfo) As Video
		Return DataPortal.Fetch(Of Video)(New Criteria(CriteriaInfo))
	End Function


	''' <summary>
	''' Deletes by Id straight through the portal, without loading the object first.
	''' </summary>
	Public Shared Sub DeleteVideo(ByVal Id As Integer)
		DataPortal.Delete(New Criteria(Id))
	End Sub

	''' <summary>
	''' The portal may return a different instance than Me, so callers should keep and use the
	''' returned object.
	''' </summary>
	Public Overrides Function Save() As Video
		Return MyBase.Save()
	End Function

#End Region

#Region " Factory Methods "

	Private Sub New()

	End Sub

    ''' <summary>
    ''' RunLocal keeps this on the client because it only stores the Id and runs validation, with no
    ''' database work.
    ''' </summary>
    <RunLocal()> _
	Private Sub DataPortal_Create(ByVal Criteria As Criteria)
			mId = Criteria.Id
		
		' AddBusinessRules registers nothing, so this check leaves the new object valid.
		ValidationRules.CheckRules()
	End Sub

	''' <summary>
	''' Fills the fields from one row, found either by Id or by the CriteriaInfo filter.
	''' </summary>
	Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        Dim sql As String = "SELECT * FROM MST_TBL_Video WHERE Id=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Video WHERE Nama=@Nama AND Path=@Path AND IdProperti=@IdProperti"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New Data.SafeDataReader(.ExecuteReader)
                            ' An empty result raises DataException instead of leaving the
                            ' defaults, so a missing Video surfaces as an error.
                            If Not dr.Read() Then Throw New DataException("Video not found")
                            With dr
                                ' Item returns an Object that is converted to Integer on
                                ' assignment, while the text columns go through GetString.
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
            Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' These are added in the same order as Nama, Path and IdProperti appear in
                        ' the filtered query, because OleDb binds by position.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New Data.SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Video not found")
                            With dr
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

    ''' <summary>
    ''' With Manual, the data portal starts no transaction. The id lookup and the INSERT each run on
    ''' their own connection.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim sql As String = "INSERT INTO MST_TBL_Video (Id,Nama,Path,idProperti) VALUES (@Id,@Nama,@Path,@IdProperti)"
        ' This must run before the parameters are built, because it sets mId to the table's
        ' highest Id plus one. For example, with a highest stored Id of 7, the new row gets 8.
        Me.GetVideoID()
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Path", mPath)
                        .Parameters.AddWithValue("@IdProperti", mIdProperti)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' These follow the column order of the VALUES list, which OleDb needs
                        ' because it binds by position.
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

    ''' <summary>
    ''' The UPDATE is sent only when IsDirty is True. A clean object still opens a connection but
    ''' writes nothing.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        Dim sql As String = "Update MST_TBL_Video SET Nama=@nama,Path=@Path,IdProperti=@IdProperti WHERE Id=@id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                Connection.Open()
                ' Checked after opening the connection, so a clean object costs one connect and
                ' close and nothing more.
                If Me.IsDirty Then
                    Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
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
            Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                If Me.IsDirty Then
                    Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql

                            ' For OleDb, @Id must stay the last parameter added because it is the
                            ' last placeholder in the statement.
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

    ''' <summary>
    ''' Deleting a loaded object reuses DataPortal_Delete with a Criteria built from the current Id.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)
        Dim sql As String = "DELETE FROM MST_TBL_Video WHERE id=@id"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        Else
                            ' This single parameter fills the statement's only placeholder.
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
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
    ''' The result is read from the instance the portal returns, because the portal may hand back a
    ''' copy rather than cmd itself. That is why cmd is reassigned.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Integer) As Boolean
        Dim cmd As New ExistsCommand(Id)
        cmd = DataPortal.Execute(Of ExistsCommand)(cmd)
        Return cmd.Exists
    End Function

    ''' <summary>
    ''' Sets mId to one more than the largest Id in MST_TBL_Video, taken from the first column of
    ''' the aggregate row.
    ''' </summary>
    Private Sub GetVideoID()
        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Video"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        Using dr As New Data.SafeDataReader(.ExecuteReader)
                            ' An aggregate without GROUP BY always returns one row, so the return
                            ' value of Read is not checked.
                            dr.Read()
                            With dr
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        Using dr As New Data.SafeDataReader(.ExecuteReader)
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

#End Region

#Region " Nested Classes "

	''' <summary>
	''' Carries either an Id or a CriteriaInfo across the data portal. DataPortal_Fetch uses the
	''' CriteriaInfo when it is set and otherwise the Id, which defaults to -1.
	''' </summary>
	<Serializable()> _
	Private Class Criteria
		Public Id As Integer = -1
		Public CriteriaInfo As Video.CriteriaInfo
		Public Sub New(ByVal Id As Integer)
			Me.Id = Id
		End Sub
		Public Sub New(ByVal CriteriaInfo As Video.CriteriaInfo)
			Me.CriteriaInfo = CriteriaInfo
		End Sub
		Public Sub New()
			
		End Sub
	End Class

	''' <summary>
	''' Holds the filter for GetVideo(CriteriaInfo). Instances come only from NewCriteriaInfo, and
	''' every value starts as String.Empty. IdProperti is kept as a String here, so the query
	''' receives it as text.
	''' </summary>
	<Serializable()> _
	Public Class CriteriaInfo
		Private mNama As String = String.Empty
		Private   mPath As String = String.Empty
		Private mIdProperti As String = String.Empty	
		
		Public Property Nama as String
		Get
			Return mNama
		End Get
		Set(ByVal Value as String)
			mNama = Value
		End Set
	End Property


		Public Property Path As String
		Get
			Return mPath
		End Get
		Set(Byval value as string)
				mPath = Value
		End Set
		
	End Property

	
		
		Public Property IdProperti As String
		Get
			Return mIdProperti
		End Get
		Set(Byval value as string)
				mIdProperti = Value
		End Set
		
	End Property
		
		Public Shared Function NewCriteriaInfo() As Video.CriteriaInfo
			Return New CriteriaInfo()
		End Function
		
		Private Sub New()
			
		End Sub
		
	End Class

	''' <summary>
	''' Checks for an Id on the data portal side. Exists then carries the answer back to the caller.
	''' </summary>
	<Serializable()> _
	Private Class ExistsCommand
		Inherits CommandBase

		Private mId As Integer = -1
		Private mExists As Boolean = False

		Public ReadOnly Property Exists() As Boolean
			Get
				Return mExists
			End Get
		End Property

		Public Sub New(ByVal Id As Integer )
			Me.mId =Id
		End Sub

		Protected Overrides Sub DataPortal_Execute()
            Dim sql As String = "SELECT Id FROM MST_TBL_Video WHERE Id = @Id"
            If Database.getMode = DatabaseMode.sqlserver Then
                Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                    Connection.Open()
                    Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql

                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar returns the first column of the first row. A match
                            ' yields the found Id, and no match yields Nothing, which
                            ' Convert.ToInt32 turns into 0. Exists is therefore True only when the
                            ' found Id is greater than zero.
                            Dim result As Integer = Convert.ToInt32(.ExecuteScalar())
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            Else
                Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    Connection.Open()
                    Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql

                            .Parameters.AddWithValue("@Id", mId)
                            Dim result As Integer = Convert.ToInt32(.ExecuteScalar())
                            mExists = (result > 0)
                        End With
                    End Using
                End Using
            End If
        End Sub

	End Class

#End Region

End Class
