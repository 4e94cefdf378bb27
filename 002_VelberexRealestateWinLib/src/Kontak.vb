' Kontak is a CSLA editable business object for one row of MST_TBL_Kontak, mirroring its Id and
' nine data columns. Callers create, load and delete it through the shared factory methods, which
' route through Csla.DataPortal to the private DataPortal_ methods. Save lets the base class
' choose insert, update or delete from the object's state. Each method that touches the database
' opens its own connection: SqlClient when Database.getMode is sqlserver, OleDb otherwise, with
' the same SQL text for both. New rows get their Id from GetKontakID just before the INSERT, and
' Exists and UseOnProperty answer lookups without loading an object.
Imports System.Data.SqlClient
Imports Csla
Imports Csla.Data
Imports System.Data.OleDb


<Serializable()> _
Public Class Kontak
    Inherits Csla.BusinessBase(Of Kontak)


#Region " Business Methods "
    ''' <summary>
    ''' Starts at -1. DataPortal_Create replaces it with the criteria Id (0 from the parameterless
    ''' factory), a fetch loads it from the row, and DataPortal_Insert overwrites it with
    ''' GetKontakID's result.
    ''' </summary>
    Private mId As Long = -1


    ''' <summary>
    ''' DataObjectField(True, True) marks Id as the key and identity column for data-binding
    ''' designers. It has no setter because only the data access methods assign mId.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        Get
            CanReadProperty(True)
            Return mId
        End Get
    End Property


    Private mNama As String = String.Empty
    Public Property Nama() As String
        Get
            CanReadProperty(True)
            Return mNama
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            ' Assigning an equal value is ignored, so IsDirty stays false. A different value calls
            ' PropertyHasChanged, which marks the object dirty so that a later Save writes it. The
            ' same pattern is used by every editable property below.
            If Not mNama.Equals(Value) Then
                mNama = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mAlamat As String = String.Empty
    Public Property Alamat() As String
        Get
            CanReadProperty(True)
            Return mAlamat
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mAlamat.Equals(Value) Then
                mAlamat = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mKota As String = String.Empty
    Public Property Kota() As String
        Get
            CanReadProperty(True)
            Return mKota
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mKota.Equals(Value) Then
                mKota = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mKodePos As String = String.Empty
    Public Property KodePos() As String
        Get
            CanReadProperty(True)
            Return mKodePos
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mKodePos.Equals(Value) Then
                mKodePos = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mTelepon As String = String.Empty
    Public Property Telepon() As String
        Get
            CanReadProperty(True)
            Return mTelepon
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mTelepon.Equals(Value) Then
                mTelepon = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mHandphone As String = String.Empty
    Public Property Handphone() As String
        Get
            CanReadProperty(True)
            Return mHandphone
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mHandphone.Equals(Value) Then
                mHandphone = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mEmail As String = String.Empty
    Public Property Email() As String
        Get
            CanReadProperty(True)
            Return mEmail
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mEmail.Equals(Value) Then
                mEmail = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    Private mDeskripsi As String = String.Empty
    Public Property Deskripsi() As String
        Get
            CanReadProperty(True)
            Return mDeskripsi
        End Get
        Set(ByVal Value As String)
            CanWriteProperty(True)

            If Not mDeskripsi.Equals(Value) Then
                mDeskripsi = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    ''' <summary>
    ''' Stays -1 unless it is set or fetched, so a new object saved without setting it inserts -1
    ''' into IdKelompok.
    ''' </summary>
    Private mIdKelompok As Long = -1
    Public Property IdKelompok() As Long
        Get
            CanReadProperty(True)
            Return mIdKelompok
        End Get
        Set(ByVal Value As Long)
            CanWriteProperty(True)

            If Not mIdKelompok.Equals(Value) Then
                mIdKelompok = Value
                PropertyHasChanged()
            End If

        End Set
    End Property


    ''' <summary>
    ''' Both overrides only return the base value. Because AddBusinessRules registers no rules,
    ''' ValidationRules.CheckRules in DataPortal_Create has nothing to break.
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
    ''' CSLA uses this value as the object's identity, so it follows mId through create, fetch and
    ''' insert.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object

        Return mId

    End Function

    Protected Overrides Sub AddBusinessRules()

    End Sub
#End Region

#Region " Authorization Rules "

    ''' <summary>
    ''' No per-property role rules are registered, and the four Can*Object functions below return
    ''' True unconditionally.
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

#Region " Factory Methods "

    ''' <summary>
    ''' Passes Criteria(0), so a new object starts with Id 0 rather than -1. That Id lasts only
    ''' until insert, when GetKontakID replaces it.
    ''' </summary>
    Public Shared Function NewKontak() As Kontak


        Return Csla.DataPortal.Create(Of Kontak)(New Criteria(0))
    End Function
    ''' <summary>
    ''' The given Id shows on the new object before saving, but DataPortal_Insert still overwrites
    ''' it with max(Id)+1.
    ''' </summary>
    Public Shared Function NewKontak(ByVal Id As Long) As Kontak

		 
        Return Csla.DataPortal.Create(Of Kontak)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Loads by primary key. DataPortal_Fetch throws DataException("Kontak not found") when no row
    ''' matches.
    ''' </summary>
    Public Shared Function GetKontak(ByVal Id As Long) As Kontak

        Return Csla.DataPortal.Fetch(Of Kontak)(New Criteria(Id))

    End Function

    ''' <summary>
    ''' Loads the first row whose nine columns all equal the CriteriaInfo values exactly; there is
    ''' no partial or wildcard matching.
    ''' </summary>
    Public Shared Function GetKontak(ByVal CriteriaInfo As CriteriaInfo) As Kontak

        Return Csla.DataPortal.Fetch(Of Kontak)(New Criteria(CriteriaInfo))

    End Function

    ''' <summary>
    ''' Deletes by Id straight through the data portal without loading the object first.
    ''' </summary>
    Public Shared Sub DeleteKontak(ByVal Id As Long)
		 
        Csla.DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' The base Save runs DataPortal_Insert for a new object, DataPortal_DeleteSelf for one marked
    ''' deleted, and DataPortal_Update otherwise. Callers should keep the returned object.
    ''' </summary>
    Public Overloads Overrides Function Save() As Kontak
		
        Return MyBase.Save
    End Function

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Private, so instances come only from the DataPortal calls in the factory methods.
    ''' </summary>
    Private Sub New()
        'require use of factory methods
    End Sub


#End Region

#Region " Data Access "
    ''' <summary>
    ''' Carries either an Id or a CriteriaInfo. The data methods test CriteriaInfo for Nothing to
    ''' choose between them, and the CriteriaInfo constructor leaves Id at -1.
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

        ''' <summary>
        ''' Leaves Id at -1 and CriteriaInfo at Nothing, so a fetch with it would look up Id -1.
        ''' </summary>
        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' A plain serializable holder of match values for GetKontak, with no dirty tracking or rules.
    ''' Unset fields keep their defaults and still take part in the match: empty strings match only
    ''' empty columns, and IdKelompok -1 matches only rows with -1.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mNama As String = String.Empty
        Public Property Nama() As String
            Get
                Return mNama
            End Get
            Set(ByVal Value As String)
                mNama = Value
            End Set
        End Property

        Private mAlamat As String = String.Empty
        Public Property Alamat() As String
            Get
                Return mAlamat
            End Get
            Set(ByVal Value As String)
                mAlamat = Value
            End Set
        End Property

        Private mKota As String = String.Empty
        Public Property Kota() As String
            Get
                Return mKota
            End Get
            Set(ByVal Value As String)
                mKota = Value
            End Set
        End Property

        Private mKodePos As String = String.Empty
        Public Property KodePos() As String
            Get
                Return mKodePos
            End Get
            Set(ByVal Value As String)
                mKodePos = Value
            End Set
        End Property

        Private mTelepon As String = String.Empty
        Public Property Telepon() As String
            Get
                Return mTelepon
            End Get
            Set(ByVal Value As String)
                mTelepon = Value
            End Set
        End Property

        Private mHandphone As String = String.Empty
        Public Property Handphone() As String
            Get
                Return mHandphone
            End Get
            Set(ByVal Value As String)
                mHandphone = Value
            End Set
        End Property

        Private mEmail As String = String.Empty
        Public Property Email() As String
            Get
                Return mEmail
            End Get
            Set(ByVal Value As String)
                mEmail = Value
            End Set
        End Property

        Private mDeskripsi As String = String.Empty
        Public Property Deskripsi() As String
            Get
                Return mDeskripsi
            End Get
            Set(ByVal Value As String)
                mDeskripsi = Value
            End Set
        End Property

        Private mIdKelompok As Long = -1
        Public Property IdKelompok() As Long
            Get
                Return mIdKelompok
            End Get
            Set(ByVal Value As Long)
                mIdKelompok = Value
            End Set
        End Property



        ''' <summary>
        ''' The only way to build a CriteriaInfo, because its constructor is private.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo

            Return New CriteriaInfo()

        End Function

        Private Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' RunLocal keeps creation in the calling process with no database access. It only assigns the
    ''' criteria Id and runs the empty rule set.
    ''' </summary>
    <RunLocal()> _
    Private Sub DataPortal_Create(ByVal Criteria As Criteria)
		
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    ''' <summary>
    ''' Chooses the Id query or the nine-column match query from Criteria. Parameters are added in
    ''' the same order as the placeholders, which matters on the OleDb path because OleDb binds
    ''' parameters by position, not by name.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

		 
        Dim sql As String = "SELECT * FROM MST_TBL_Kontak WHERE Id=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Kontak WHERE Nama=@Nama AND Alamat=@Alamat AND Kota=@Kota AND KodePos=@KodePos AND Telepon=@Telepon AND Handphone=@Handphone AND Email=@Email AND Deskripsi=@Deskripsi AND IdKelompok=@IdKelompok"
		
		' The SqlClient and OleDb branches run identical logic; only the connection and command
		' types differ.
		If Database.getMode = DatabaseMode.sqlserver Then
			
			Using cn As New SqlConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As SqlCommand = cn.CreateCommand
					With cm
						.CommandType = CommandType.Text
						.CommandText = sql
						If Not Criteria.CriteriaInfo Is Nothing Then

							.Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)

							.Parameters.AddWithValue("@Alamat", Criteria.CriteriaInfo.Alamat)

							.Parameters.AddWithValue("@Kota", Criteria.CriteriaInfo.Kota)

							.Parameters.AddWithValue("@KodePos", Criteria.CriteriaInfo.KodePos)

							.Parameters.AddWithValue("@Telepon", Criteria.CriteriaInfo.Telepon)

							.Parameters.AddWithValue("@Handphone", Criteria.CriteriaInfo.Handphone)

							.Parameters.AddWithValue("@Email", Criteria.CriteriaInfo.Email)

							.Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)

							.Parameters.AddWithValue("@IdKelompok", Criteria.CriteriaInfo.IdKelompok)

						Else
							.Parameters.AddWithValue("@Id", Criteria.Id)
						End If
						Using dr As New SafeDataReader(cm.ExecuteReader())
							' Only the first matching row is read into the fields.
							If Not dr.Read() Then Throw New DataException("Kontak not found")
							With dr
								' Item returns Object and is converted implicitly to Long. The
								' string columns go through SafeDataReader.GetString, which yields
								' an empty string for a NULL column instead of failing.
								mId = .Item("Id")
								mNama = .GetString("Nama")
								mAlamat = .GetString("Alamat")
								mKota = .GetString("Kota")
								mKodePos = .GetString("KodePos")
								mTelepon = .GetString("Telepon")
								mHandphone = .GetString("Handphone")
								mEmail = .GetString("Email")
								mDeskripsi = .GetString("Deskripsi")
								mIdKelompok = .Item("IdKelompok")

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
						.CommandType = CommandType.Text
						.CommandText = sql
						If Not Criteria.CriteriaInfo Is Nothing Then

							.Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)

							.Parameters.AddWithValue("@Alamat", Criteria.CriteriaInfo.Alamat)

							.Parameters.AddWithValue("@Kota", Criteria.CriteriaInfo.Kota)

							.Parameters.AddWithValue("@KodePos", Criteria.CriteriaInfo.KodePos)

							.Parameters.AddWithValue("@Telepon", Criteria.CriteriaInfo.Telepon)

							.Parameters.AddWithValue("@Handphone", Criteria.CriteriaInfo.Handphone)

							.Parameters.AddWithValue("@Email", Criteria.CriteriaInfo.Email)

							.Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)

							.Parameters.AddWithValue("@IdKelompok", Criteria.CriteriaInfo.IdKelompok)

						Else
							.Parameters.AddWithValue("@Id", Criteria.Id)
						End If
						Using dr As New SafeDataReader(cm.ExecuteReader())
							If Not dr.Read() Then Throw New DataException("Kontak not found")
							With dr
								mId = .Item("Id")
								mNama = .GetString("Nama")
								mAlamat = .GetString("Alamat")
								mKota = .GetString("Kota")
								mKodePos = .GetString("KodePos")
								mTelepon = .GetString("Telepon")
								mHandphone = .GetString("Handphone")
								mEmail = .GetString("Email")
								mDeskripsi = .GetString("Deskripsi")
								mIdKelompok = .Item("IdKelompok")

							End With
						End Using
					End With
				End Using
			End Using
			
		End If


    End Sub

    ''' <summary>
    ''' With Manual transactions the data portal opens no transaction, so the Id lookup and the
    ''' INSERT run on separate connections and are not combined.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
		 
		 
		 
		Const sql As String = "INSERT INTO MST_TBL_Kontak " & _
                                "(Id,Nama,Alamat,Kota,KodePos,Telepon,Handphone,Email,Deskripsi,IdKelompok)" & _
                                " VALUES (@Id,@Nama,@Alamat,@Kota,@KodePos,@Telepon,@HandPhone,@Email,@Deskripsi,@IdKelompok)"
                                
        ' Must run before the parameters are bound. For example, if the largest stored Id is 41,
        ' mId becomes 42 and the row is inserted with Id 42.
        GetKontakID()

		If Database.getMode = DatabaseMode.sqlserver Then

			Using cn As New SqlConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As SqlCommand = cn.CreateCommand

					With cm
						.CommandType = CommandType.Text
						.CommandText = sql

						' Parameters are added in the order of the column list, so the OleDb
						' positional binding lines up with the placeholders.
						.Parameters.AddWithValue("@Id", mId)
						.Parameters.AddWithValue("@Nama", mNama)
						.Parameters.AddWithValue("@Alamat", mAlamat)
						.Parameters.AddWithValue("@Kota", mKota)
						.Parameters.AddWithValue("@KodePos", mKodePos)
						.Parameters.AddWithValue("@Telepon", mTelepon)
						.Parameters.AddWithValue("@Handphone", mHandphone)
						.Parameters.AddWithValue("@Email", mEmail)
						.Parameters.AddWithValue("@Deskripsi", mDeskripsi)
						.Parameters.AddWithValue("@IdKelompok", mIdKelompok)


						.ExecuteNonQuery()

					End With
				End Using
			End Using
			
		Else
			
			Using cn As New OleDbConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As OleDbCommand = cn.CreateCommand

					With cm
						.CommandType = CommandType.Text
						.CommandText = sql

						.Parameters.AddWithValue("@Id", mId)
						.Parameters.AddWithValue("@Nama", mNama)
						.Parameters.AddWithValue("@Alamat", mAlamat)
						.Parameters.AddWithValue("@Kota", mKota)
						.Parameters.AddWithValue("@KodePos", mKodePos)
						.Parameters.AddWithValue("@Telepon", mTelepon)
						.Parameters.AddWithValue("@Handphone", mHandphone)
						.Parameters.AddWithValue("@Email", mEmail)
						.Parameters.AddWithValue("@Deskripsi", mDeskripsi)
						.Parameters.AddWithValue("@IdKelompok", mIdKelompok)


						.ExecuteNonQuery()

					End With
				End Using
			End Using
			
		End If


    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()

		Const sql As String = _
    		"UPDATE MST_TBL_Kontak " & _
    		"SET Nama=@Nama,Alamat=@Alamat,Kota=@Kota,KodePos=@KodePos,Telepon=@Telepon,Handphone=@Handphone,Email=@Email,Deskripsi=@Deskripsi,IdKelompok=@IdKelompok " & _
    		"Where Id=@Id"
		
		If Database.getMode = DatabaseMode.sqlserver Then
		
			Using cn As New SqlConnection(Database.connRealEstate6)
    		cn.Open()
    		' The statement runs only when the object is dirty. Saving an unchanged object still
    		' opens a connection but writes nothing.
    		If MyBase.IsDirty Then
    			Using cm As SqlCommand = cn.CreateCommand
    				With cm
    					.CommandType = CommandType.Text
    					.CommandText = sql

    					.Parameters.AddWithValue("@Nama", mNama)
    					 

    					.Parameters.AddWithValue("@Alamat", mAlamat)
    					 

    					.Parameters.AddWithValue("@Kota", mKota)
    					 

    					.Parameters.AddWithValue("@KodePos", mKodePos)
    					 

    					.Parameters.AddWithValue("@Telepon", mTelepon)
    					 

    					.Parameters.AddWithValue("@Handphone", mHandphone)
    					 

    					.Parameters.AddWithValue("@Email", mEmail)
    					 

    					.Parameters.AddWithValue("@Deskripsi", mDeskripsi)
    					 

    					.Parameters.AddWithValue("@IdKelompok", mIdKelompok)
    					 

    					' @Id is added last because it is the last placeholder in the UPDATE, and
    					' OleDb binds parameters by position.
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
    					.CommandType = CommandType.Text
    					.CommandText = sql

    					.Parameters.AddWithValue("@Nama", mNama)
    					 

    					.Parameters.AddWithValue("@Alamat", mAlamat)
    					 

    					.Parameters.AddWithValue("@Kota", mKota)
    					 

    					.Parameters.AddWithValue("@KodePos", mKodePos)
    					 

    					.Parameters.AddWithValue("@Telepon", mTelepon)
    					 

    					.Parameters.AddWithValue("@Handphone", mHandphone)
    					 

    					.Parameters.AddWithValue("@Email", mEmail)
    					 

    					.Parameters.AddWithValue("@Deskripsi", mDeskripsi)
    					 

    					.Parameters.AddWithValue("@IdKelompok", mIdKelompok)
    					 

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
        ' Save calls this for an object marked deleted. It reuses DataPortal_Delete with the
        ' object's own Id, so both delete paths share one SQL statement.
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)
		 
        ' The statement references only @Id, and on the usual Criteria(Id) path that is the only
        ' parameter bound.
        Const sql As String = "DELETE FROM MST_TBL_Kontak WHERE Id=@Id"
		
		If Database.getMode = DatabaseMode.sqlserver Then
			Using cn As New SqlConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As SqlCommand = cn.CreateCommand
					With cm
						.CommandType = CommandType.Text
						.CommandText = sql
						If Not Criteria.CriteriaInfo Is Nothing Then
							.Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
							.Parameters.AddWithValue("@Alamat", Criteria.CriteriaInfo.Alamat)
							.Parameters.AddWithValue("@Kota", Criteria.CriteriaInfo.Kota)
							.Parameters.AddWithValue("@KodePos", Criteria.CriteriaInfo.KodePos)
							.Parameters.AddWithValue("@Telepon", Criteria.CriteriaInfo.Telepon)
							.Parameters.AddWithValue("@Handphone", Criteria.CriteriaInfo.Handphone)
							.Parameters.AddWithValue("@Email", Criteria.CriteriaInfo.Email)
							.Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
							.Parameters.AddWithValue("@IdKelompok", Criteria.CriteriaInfo.IdKelompok)
						Else
							.Parameters.AddWithValue("@Id", Criteria.Id)
						End If
						.ExecuteNonQuery()
					End With
				End Using
			End Using
		Else
			Using cn As New OleDbConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As OleDbCommand = cn.CreateCommand
					With cm
						.CommandType = CommandType.Text
						.CommandText = sql
						If Not Criteria.CriteriaInfo Is Nothing Then
							.Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
							.Parameters.AddWithValue("@Alamat", Criteria.CriteriaInfo.Alamat)
							.Parameters.AddWithValue("@Kota", Criteria.CriteriaInfo.Kota)
							.Parameters.AddWithValue("@KodePos", Criteria.CriteriaInfo.KodePos)
							.Parameters.AddWithValue("@Telepon", Criteria.CriteriaInfo.Telepon)
							.Parameters.AddWithValue("@Handphone", Criteria.CriteriaInfo.Handphone)
							.Parameters.AddWithValue("@Email", Criteria.CriteriaInfo.Email)
							.Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
							.Parameters.AddWithValue("@IdKelompok", Criteria.CriteriaInfo.IdKelompok)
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
    ''' DataPortal.Execute returns the executed command instance, so the result is read from the
    ''' returned cmd rather than the one built locally.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean
        Dim cmd As New ExistsCommand(Id)
        cmd = Csla.DataPortal.Execute(Of ExistsCommand)(cmd)
        Return cmd.Exists
    End Function

    <Serializable()> _
    Private Class ExistsCommand
        Inherits Csla.CommandBase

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
        ''' Runs behind the data portal. It only sets mExists and loads nothing into a Kontak.
        ''' </summary>
        Protected Overloads Overrides Sub DataPortal_Execute()
				 
			Const sql As String = "SELECT Id FROM MST_TBL_Kontak" & _
	" WHERE Id = @Id"
			If Database.getMode = DatabaseMode.sqlserver Then

				Using cn As New SqlConnection(Database.connRealEstate6)
					cn.Open()
					Using cm As SqlCommand = cn.CreateCommand
						With cm
							.CommandType = CommandType.Text
							.CommandText = sql

							.Parameters.AddWithValue("@Id", mId)

							' ExecuteScalar returns the Id of the first matching row, or Nothing
							' when no row matches; Convert.ToInt64(Nothing) gives 0. For example,
							' a stored Id 7 gives True, and a missing row gives False.
							Dim result As Long = Convert.ToInt64(.ExecuteScalar)
							mExists = (result > 0)

						End With
					End Using
				End Using

			Else

				Using cn As New OleDbConnection(Database.connRealEstate6)
					cn.Open()
					Using cm As OleDbCommand = cn.CreateCommand
						With cm
							.CommandType = CommandType.Text
							.CommandText = sql

							.Parameters.AddWithValue("@Id", mId)

							Dim result As Long = Convert.ToInt64(.ExecuteScalar)
							mExists = (result > 0)

						End With
					End Using
				End Using

			End If
        End Sub

    End Class

    ''' <summary>
    ''' Sets mId to one more than the largest Id stored in MST_TBL_Kontak, ready for
    ''' DataPortal_Insert.
    ''' </summary>
    Private Sub GetKontakID()
        Const sql As String = "SELECT max(Id) FROM MST_TBL_Kontak"
		
		If Database.getMode = DatabaseMode.sqlserver Then
			Using cn As New SqlConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As SqlCommand = cn.CreateCommand
					With cm
						.CommandType = CommandType.Text
						.CommandText = sql

						Using dr As New SafeDataReader(cm.ExecuteReader)

							' The aggregate query returns a single row, so one Read positions on
							' it before Item(0) + 1 is taken.
							dr.Read()
							With dr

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
						.CommandType = CommandType.Text
						.CommandText = sql

						Using dr As New SafeDataReader(cm.ExecuteReader)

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
    ''' Tells whether any MST_TBL_Properti row has IdKontak equal to id. It queries directly rather
    ''' than through the data portal, so it runs wherever it is called.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean

		Const sql As String = "SELECT IdKontak FROM MST_TBL_Properti WHERE IdKontak = @Id"
		If Database.getMode = DatabaseMode.sqlserver Then

			Using cn As New SqlConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As SqlCommand = cn.CreateCommand

					With cm
						.CommandType = CommandType.Text
						.CommandText = sql
						.Parameters.AddWithValue("@Id", id)

						' With no referencing row, ExecuteScalar gives Nothing, which converts to
						' 0 and returns False. Returning from inside the Using blocks still
						' disposes the command and the connection.
						Dim result As Long = Convert.ToInt64(.ExecuteScalar)
						Return result > 0

					End With
				End Using
			End Using

		Else
			Using cn As New OleDbConnection(Database.connRealEstate6)
				cn.Open()
				Using cm As OleDbCommand = cn.CreateCommand

					With cm
						.CommandType = CommandType.Text
						.CommandText = sql
						.Parameters.AddWithValue("@Id", id)

						Dim result As Long = Convert.ToInt64(.ExecuteScalar)
						Return result > 0

					End With
				End Using
			End Using
		End If

    End Function
#End Region


End Class
