' Represents one row of MST_TBL_PROPERTI as an editable CSLA business object that does all of its
' own data access. Callers use the shared factory methods (NewProperti, GetProperti,
' DeleteProperti, Exists) and Save. These hand a Criteria or an ExistsCommand to the CSLA
' DataPortal, which calls the matching DataPortal_ method on this class. Every data method chooses
' SqlClient or OleDb from getMode() and opens its own connection from connRealEstate6(), so the
' two provider branches are duplicated and must be changed together. Property setters mark the
' object dirty through PropertyHasChanged, and that flag decides whether DataPortal_Update writes
' anything. New rows get their Id from GetPropertiID, which reads the current highest Id just
' before the insert.
Imports System.Runtime.CompilerServices
Imports Csla

''' <summary>
''' Serializable lets the DataPortal copy the whole object, SmartDate fields included, across
''' process or machine boundaries when it runs the data methods elsewhere.
''' </summary>
<Serializable()> _
  Public Class Properti
      Inherits BusinessBase(Of Properti)

#Region " Business Methods "

      ''' <summary>
      ''' Primary key. DataPortal_Create sets it from the criteria, DataPortal_Fetch overwrites it
      ''' from the row, and GetPropertiID replaces it during insert, so a caller's value never
      ''' becomes the stored key of a new row.
      ''' </summary>
      Private mId As Integer
      Private mIdDaerah As Integer
      Private mIdTipe As Integer
      Private mIdTransaksi As Integer
      Private mIdHadap As Integer
      Private mIdSertifikat As Integer
      Private mIdKontak As Integer
      Private mIdStatus As Integer
      Private mIdListrik As Integer
      Private mLokasi As String
      ''' <summary>
      ''' Harga is the only Long field, and DataPortal_Fetch converts its column with CType to Long
      ''' to match, so values beyond the Int32 range survive a round trip.
      ''' </summary>
      Private mHarga As Long
      Private mLT As Integer
      Private mLB As Integer
      Private mTLP As Integer
      Private mKT As Integer
      Private mKM As Integer
      Private mGambar As String
      Private mDeskripsi As String
      ''' <summary>
      ''' CreatedOn and LastUpdate are kept as SmartDate but exposed as strings by their properties;
      ''' their DBValue is what gets bound to SQL parameters in insert and update.
      ''' </summary>
      Private mCreatedOn As SmartDate
      Private mLastUpdate As SmartDate
      Private mSaleable As Boolean

 
      ''' <summary>
      ''' DataObjectField(True, True) tells data-binding designers that Id is the primary key and an
      ''' identity column. The property has no setter, so Id changes only inside the data access
      ''' methods.
      ''' </summary>
      <System.ComponentModel.DataObjectField(True, True)> _
      Public ReadOnly Property Id() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              ' Passing True makes CanReadProperty throw when reading is not allowed, instead of
              ' returning False. AddAuthorizationRules registers no roles for this class.
              CanReadProperty(True)
              Return mId
          End Get
      End Property

      ''' <summary>
      ''' IdDaerah sets the pattern that every editable property below repeats: check write
      ''' permission, compare with the stored value, and assign and call PropertyHasChanged only on
      ''' a real change.
      ''' </summary>
      Public Property IdDaerah() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdDaerah
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              ' With True, a denied write throws before the field is touched, so the object keeps
              ' its old value and its dirty state.
              CanWriteProperty(True)
              ' The equality guard keeps a no-op assignment from marking the object dirty. For
              ' example, setting 5 when the field already holds 5 changes nothing, so a later Save
              ' issues no UPDATE just for that.
              If Not mIdDaerah.Equals(Value) Then
                  mIdDaerah = Value
                  ' PropertyHasChanged marks the object dirty, reruns any validation rules for
                  ' this property and raises PropertyChanged for data binding. The dirty flag it
                  ' sets is what DataPortal_Update checks before writing.
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' IdTipe is written by insert and update and loaded by fetch, but CriteriaInfo has no field
      ''' for it, so a criteria lookup cannot filter on it.
      ''' </summary>
      Public Property IdTipe() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdTipe
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdTipe.Equals(Value) Then
                  mIdTipe = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' Like IdTipe, IdListrik is stored and loaded but has no counterpart in CriteriaInfo.
      ''' </summary>
      Public Property IdListrik() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdListrik
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdListrik.Equals(Value) Then
                  mIdListrik = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' IdTransaksi and the IdHadap, IdSertifikat, IdKontak and IdStatus properties below follow
      ''' the IdDaerah pattern, and each also appears as an equality filter in the criteria fetch.
      ''' </summary>
      Public Property IdTransaksi() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdTransaksi
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdTransaksi.Equals(Value) Then
                  mIdTransaksi = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property IdHadap() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdHadap
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdHadap.Equals(Value) Then
                  mIdHadap = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property IdSertifikat() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdSertifikat
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdSertifikat.Equals(Value) Then
                  mIdSertifikat = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property IdKontak() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdKontak
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdKontak.Equals(Value) Then
                  mIdKontak = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property IdStatus() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mIdStatus
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mIdStatus.Equals(Value) Then
                  mIdStatus = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property

      ''' <summary>
      ''' String properties use the same guard, with a comparison that also handles Nothing.
      ''' </summary>
      Public Property Lokasi() As String
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mLokasi
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As String)
              CanWriteProperty(True)
              ' The shared String.Equals(a, b) accepts Nothing on either side and compares
              ' ordinally and case-sensitively. Changing "abc" to "ABC" counts as a change, and so
              ' does moving from Nothing to an empty string.
              If Not String.Equals(mLokasi, Value) Then
                  mLokasi = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' Long.Equals gives the same change test as the Integer properties; the full 64-bit value is
      ''' compared and stored.
      ''' </summary>
      Public Property Harga() As Long
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mHarga
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Long)
              CanWriteProperty(True)
              If Not mHarga.Equals(Value) Then
                  mHarga = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' LT, LB, TLP, KT and KM below are plain Integer properties with the change-guarded setter;
      ''' each is stored, loaded and usable as a criteria filter.
      ''' </summary>
      Public Property LT() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mLT
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mLT.Equals(Value) Then
                  mLT = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property LB() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mLB
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mLB.Equals(Value) Then
                  mLB = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property TLP() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mTLP
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mTLP.Equals(Value) Then
                  mTLP = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property KT() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mKT
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mKT.Equals(Value) Then
                  mKT = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      Public Property KM() As Integer
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mKM
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Integer)
              CanWriteProperty(True)
              If Not mKM.Equals(Value) Then
                  mKM = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' Gambar is a string like Lokasi and Deskripsi. Fetch reads it with GetString, so a database
      ''' null arrives as an empty string, not Nothing.
      ''' </summary>
      Public Property Gambar() As String
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mGambar
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As String)
              CanWriteProperty(True)
              If Not String.Equals(mGambar, Value) Then
                  mGambar = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property

      Public Property Deskripsi() As String
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mDeskripsi
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As String)
              CanWriteProperty(True)
              If Not String.Equals(mDeskripsi, Value) Then
                  mDeskripsi = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property

      ''' <summary>
      ''' CreatedOn is exposed as text. The getter returns the SmartDate's formatted Text, and the
      ''' setter assigns Text, so SmartDate parses the string into a date; text that cannot be
      ''' parsed makes the setter throw.
      ''' </summary>
      Public Property CreatedOn() As String
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mCreatedOn.Text
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As String)
              CanWriteProperty(True)
              If Not mCreatedOn.Equals(Value) Then
                  ' Assigning Text on the field works because mCreatedOn is a field. SmartDate is
                  ' a structure, so the same assignment through a property would only change a
                  ' copy.
                  mCreatedOn.Text = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property
      ''' <summary>
      ''' LastUpdate mirrors CreatedOn. Neither insert nor update sets these dates automatically, so
      ''' whatever values the caller leaves here are written as they are.
      ''' </summary>
      Public Property LastUpdate() As String
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mLastUpdate.Text
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As String)
              CanWriteProperty(True)
              If Not mLastUpdate.Equals(Value) Then
                  mLastUpdate.Text = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property

      ''' <summary>
      ''' Saleable is loaded with GetBoolean, which gives False for a database null, so a null
      ''' column and a stored False look the same after fetch.
      ''' </summary>
      Public Property Saleable() As Boolean
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Get
              CanReadProperty(True)
              Return mSaleable
          End Get
          <MethodImpl(MethodImplOptions.NoInlining)> _
          Set(ByVal Value As Boolean)
              CanWriteProperty(True)
              If Not mSaleable.Equals(Value) Then
                  mSaleable = Value
                  PropertyHasChanged()
              End If

          End Set
      End Property


      ''' <summary>
      ''' Both overrides return the base class result unchanged, so validity and dirtiness come only
      ''' from CSLA's own tracking of this object.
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

#End Region


      ''' <summary>
      ''' GetIdValue supplies the identity CSLA uses for Equals, GetHashCode and ToString, so two
      ''' instances with the same mId compare equal. Before insert that value is whatever the create
      ''' criteria gave, 0 for NewProperti().
      ''' </summary>
      Protected Overrides Function GetIdValue() As Object
          Return mId
      End Function

#Region " Validation Rules "

      ''' <summary>
      ''' No validation rules are registered, so CheckRules finds nothing to break, IsValid stays
      ''' True, and Save is not refused for invalid data.
      ''' </summary>
      Protected Overrides Sub AddBusinessRules()

      End Sub

      ''' <summary>
      ''' No per-property roles are added, so CanReadProperty and CanWriteProperty have no role
      ''' lists of this class to consult.
      ''' </summary>
      Protected Overrides Sub AddAuthorizationRules()

      End Sub

      ''' <summary>
      ''' CanAddObject, CanGetObject, CanEditObject and CanDeleteObject each return True
      ''' unconditionally, so any UI that enables actions from them always allows add, get, edit and
      ''' delete.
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
      ''' NewProperti() creates an unsaved object whose Id starts at 0. DataPortal.Create routes to
      ''' DataPortal_Create, which is RunLocal, so no remote call is made.
      ''' </summary>
      Public Shared Function NewProperti() As Properti
          Return DataPortal.Create(Of Properti)(New Criteria(0))
      End Function
      ''' <summary>
      ''' The Id given here only seeds mId on the new instance. DataPortal_Insert replaces it with
      ''' the highest stored Id plus one, so this value is never written as the key.
      ''' </summary>
      Public Shared Function NewProperti(ByVal Id As Integer) As Properti
          Return DataPortal.Create(Of Properti)(New Criteria(Id))
      End Function
      ''' <summary>
      ''' Loads the row with this Id through DataPortal_Fetch's primary-key branch; if no row has
      ''' that Id, the fetch throws DataException.
      ''' </summary>
      Public Shared Function GetProperti(ByVal Id As Integer) As Properti
          Return DataPortal.Fetch(Of Properti)(New Criteria(Id))
      End Function
      ''' <summary>
      ''' Wraps a filled CriteriaInfo so DataPortal_Fetch takes its multi-column branch. Criteria.Id
      ''' stays at -1, but that branch never binds it.
      ''' </summary>
      Public Shared Function GetProperti(ByVal CriteriaInfo As CriteriaInfo) As Properti
          Return DataPortal.Fetch(Of Properti)(New Criteria(CriteriaInfo))
      End Function


      ''' <summary>
      ''' Deletes by Id without loading the object first. The DataPortal runs DataPortal_Delete with
      ''' an Id-only Criteria.
      ''' </summary>
      Public Shared Sub DeleteProperti(ByVal Id As Integer)
          DataPortal.Delete(New Criteria(Id))
      End Sub

      ''' <summary>
      ''' The base Save calls DataPortal_Insert for a new object, DataPortal_Update for an existing
      ''' one and DataPortal_DeleteSelf for one marked deleted. Keep the returned object, because
      ''' the DataPortal may return a new instance carrying, for example, the Id assigned on insert.
      ''' </summary>
      Public Overrides Function Save() As Properti
          Return MyBase.Save()
      End Function

#End Region

      ''' <summary>
      ''' The DataPortal still creates instances through this non-public constructor by reflection,
      ''' so it must stay parameterless.
      ''' </summary>
      Private Sub New()
          ' require use of factory methods
      End Sub

      ''' <summary>
      ''' RunLocal makes the DataPortal run this create in the calling process even when a remote
      ''' portal is configured; the method does not touch the database.
      ''' </summary>
      <RunLocal()> _
      Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)
          ' Only the Id comes from the criteria; every other field keeps its type default (0,
          ' Nothing, False, an empty SmartDate) until the caller sets it.
          mId = Criteria.Id
          ' CheckRules evaluates all registered rules once so the new object's broken-rule list
          ' starts out correct; with none registered, it stays empty.
          ValidationRules.CheckRules()
      End Sub

      ''' <summary>
      ''' Fetch loads one row, either by primary key or, when Criteria carries a CriteriaInfo, by
      ''' equality on eighteen columns, and fills every field from it.
      ''' </summary>
      Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)

          Dim sqlstring As String = "SELECT * FROM MST_TBL_PROPERTI WHERE Id=@Id"
          ' The criteria query compares every CriteriaInfo field with =, so a row is found only
          ' when all eighteen match exactly. CriteriaInfo defaults such as -1 and the empty string
          ' are sent as real values, not as wildcards.
          If Not Criteria.CriteriaInfo Is Nothing Then sqlstring = "SELECT * FROM MST_TBL_PROPERTI WHERE IdDaerah=@IdDaerah AND IdTransaksi=@IdTransaksi AND IdHadap=@IdHadap AND IdSertifikat=@IdSertifikat AND IdKontak=@IdKontak AND IdStatus=@IdStatus AND Lokasi=@Lokasi AND Harga=@Harga AND LT=@LT AND LB=@LB AND TLP=@TLP AND KT=@KT AND KM=@KM AND Gambar=@Gambar AND Deskripsi=@Deskripsi AND CreatedOn=@CreatedOn AND LastUpdate=@LastUpdate AND Saleable=@Saleable"
          ' getMode() chooses the provider. The SqlClient and OleDb branches below run the same
          ' SQL and fill the fields in the same way.
          If getMode() = DatabaseMode.sqlserver Then

              Using conn As New SqlClient.SqlConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As SqlClient.SqlCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring
                          ' The choice of parameters follows the same test as the choice of SQL
                          ' text above, so the placeholders in the statement and the parameters
                          ' added always belong to the same branch.
                          If Not Criteria.CriteriaInfo Is Nothing Then
                              .Parameters.AddWithValue("@IdDaerah", Criteria.CriteriaInfo.IdDaerah)
                              .Parameters.AddWithValue("@IdTransaksi", Criteria.CriteriaInfo.IdTransaksi)
                              .Parameters.AddWithValue("@IdHadap", Criteria.CriteriaInfo.IdHadap)
                              .Parameters.AddWithValue("@IdSertifikat", Criteria.CriteriaInfo.IdSertifikat)
                              .Parameters.AddWithValue("@IdKontak", Criteria.CriteriaInfo.IdKontak)
                              .Parameters.AddWithValue("@IdStatus", Criteria.CriteriaInfo.IdStatus)
                              .Parameters.AddWithValue("@Lokasi", Criteria.CriteriaInfo.Lokasi)
                              .Parameters.AddWithValue("@Harga", Criteria.CriteriaInfo.Harga)

                              .Parameters.AddWithValue("@LT", Criteria.CriteriaInfo.LT)
                              .Parameters.AddWithValue("@LB", Criteria.CriteriaInfo.LB)
                              .Parameters.AddWithValue("@TLP", Criteria.CriteriaInfo.TLP)
                              .Parameters.AddWithValue("@KT", Criteria.CriteriaInfo.KT)
                              .Parameters.AddWithValue("@KM", Criteria.CriteriaInfo.KM)
                              .Parameters.AddWithValue("@Gambar", Criteria.CriteriaInfo.Gambar)
                              .Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
                              ' DBValue turns the SmartDate into a value the provider can bind,
                              ' giving DBNull for an empty date.
                              .Parameters.AddWithValue("@CreatedOn", Criteria.CriteriaInfo.CreatedOn.DBValue)

                              .Parameters.AddWithValue("@LastUpdate", Criteria.CriteriaInfo.LastUpdate.DBValue)
                              .Parameters.AddWithValue("@Saleable", Criteria.CriteriaInfo.Saleable)
                          Else
                              .Parameters.AddWithValue("@Id", Criteria.Id)

                          End If


                          ' SafeDataReader wraps the provider reader so its typed Get methods
                          ' return defaults for database nulls. Only the first row is read, so if
                          ' several rows match the criteria, the rest are ignored.
                          Using r As New Csla.Data.SafeDataReader(.ExecuteReader)
                              ' An empty result throws DataException. The DataPortal passes it
                              ' back to the caller of GetProperti, so no half-filled object is
                              ' returned.
                              If Not r.Read() Then Throw New DataException("Properti not found")
                              With r
                                  ' Integer columns are converted with CType from the raw column
                                  ' value, while the strings, dates and the Boolean go through the
                                  ' SafeDataReader getters.
                                  mId = CType(r.Item("Id"), Int32)
                                  mIdDaerah = CType(r.Item("IdDaerah"), Int32)
                                  mIdTransaksi = CType(r.Item("IdTransaksi"), Int32)
                                  mIdHadap = CType(r.Item("IdHadap"), Int32)
                                  mIdTipe = CType(r.Item("IdTipe"), Int32)
                                  mIdListrik = CType(r.Item("IdListrik"), Int32)
                                  mIdSertifikat = CType(r.Item("IdSertifikat"), Int32)
                                  mIdKontak = CType(r.Item("IdKontak"), Int32)
                                  mIdStatus = CType(r.Item("IdStatus"), Int32)
                                  mLokasi = .GetString("Lokasi")
                                  mHarga = CType(r.Item("Harga"), Long)
                                  mLT = CType(r.Item("LT"), Int32)
                                  mLB = CType(r.Item("LB"), Int32)
                                  mTLP = CType(r.Item("TLP"), Int32)
                                  mKT = CType(r.Item("KT"), Int32)
                                  mKM = CType(r.Item("KM"), Int32)
                                  mGambar = .GetString("Gambar")
                                  mDeskripsi = .GetString("Deskripsi")
                                  ' GetSmartDate returns an empty SmartDate for a null column, so
                                  ' CreatedOn and LastUpdate then read back as empty strings
                                  ' through their properties.
                                  mCreatedOn = .GetSmartDate("CreatedOn")
                                  mLastUpdate = .GetSmartDate("LastUpdate")
                                  mSaleable = .GetBoolean("Saleable")

                              End With
                          End Using
                      End With
                  End Using
              End Using

          Else
              ' OleDb branch: same SQL, same parameter values, same field mapping as the SqlClient
              ' branch above.
              Using conn As New OleDb.OleDbConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As OleDb.OleDbCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring
                          ' OleDb ignores parameter names and matches values to placeholders by
                          ' position, so these must be added in exactly the column order of the
                          ' criteria SQL, IdDaerah first and Saleable last.
                          If Not Criteria.CriteriaInfo Is Nothing Then
                              .Parameters.AddWithValue("@IdDaerah", Criteria.CriteriaInfo.IdDaerah)
                              .Parameters.AddWithValue("@IdTransaksi", Criteria.CriteriaInfo.IdTransaksi)
                              .Parameters.AddWithValue("@IdHadap", Criteria.CriteriaInfo.IdHadap)
                              .Parameters.AddWithValue("@IdSertifikat", Criteria.CriteriaInfo.IdSertifikat)
                              .Parameters.AddWithValue("@IdKontak", Criteria.CriteriaInfo.IdKontak)
                              .Parameters.AddWithValue("@IdStatus", Criteria.CriteriaInfo.IdStatus)
                              .Parameters.AddWithValue("@Lokasi", Criteria.CriteriaInfo.Lokasi)
                              .Parameters.AddWithValue("@Harga", Criteria.CriteriaInfo.Harga)

                              .Parameters.AddWithValue("@LT", Criteria.CriteriaInfo.LT)
                              .Parameters.AddWithValue("@LB", Criteria.CriteriaInfo.LB)
                              .Parameters.AddWithValue("@TLP", Criteria.CriteriaInfo.TLP)
                              .Parameters.AddWithValue("@KT", Criteria.CriteriaInfo.KT)
                              .Parameters.AddWithValue("@KM", Criteria.CriteriaInfo.KM)
                              .Parameters.AddWithValue("@Gambar", Criteria.CriteriaInfo.Gambar)
                              .Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
                              .Parameters.AddWithValue("@CreatedOn", Criteria.CriteriaInfo.CreatedOn.DBValue)

                              .Parameters.AddWithValue("@LastUpdate", Criteria.CriteriaInfo.LastUpdate.DBValue)
                              .Parameters.AddWithValue("@Saleable", Criteria.CriteriaInfo.Saleable)
                          Else
                              ' The Id query has a single placeholder, so the position rule is met
                              ' by this one parameter.
                              .Parameters.AddWithValue("@Id", Criteria.Id)

                          End If


                          ' The result is read exactly as in the SqlClient branch; any change to
                          ' the field mapping must be made in both places.
                          Using r As New Csla.Data.SafeDataReader(.ExecuteReader)
                              If Not r.Read() Then Throw New DataException("Properti not found")
                              With r
                                  mId = CType(r.Item("Id"), Int32)
                                  mIdDaerah = CType(r.Item("IdDaerah"), Int32)
                                  mIdTransaksi = CType(r.Item("IdTransaksi"), Int32)
                                  mIdHadap = CType(r.Item("IdHadap"), Int32)
                                  mIdTipe = CType(r.Item("IdTipe"), Int32)
                                  mIdListrik = CType(r.Item("IdListrik"), Int32)
                                  mIdSertifikat = CType(r.Item("IdSertifikat"), Int32)
                                  mIdKontak = CType(r.Item("IdKontak"), Int32)
                                  mIdStatus = CType(r.Item("IdStatus"), Int32)
                                  mLokasi = .GetString("Lokasi")
                                  mHarga = CType(r.Item("Harga"), Long)
                                  mLT = CType(r.Item("LT"), Int32)
                                  mLB = CType(r.Item("LB"), Int32)
                                  mTLP = CType(r.Item("TLP"), Int32)
                                  mKT = CType(r.Item("KT"), Int32)
                                  mKM = CType(r.Item("KM"), Int32)
                                  mGambar = .GetString("Gambar")
                                  mDeskripsi = .GetString("Deskripsi")
                                  mCreatedOn = .GetSmartDate("CreatedOn")
                                  mLastUpdate = .GetSmartDate("LastUpdate")
                                  mSaleable = .GetBoolean("Saleable")

                              End With
                          End Using
                      End With
                  End Using
              End Using

          End If

      End Sub

      ''' <summary>
      ''' TransactionalTypes.Manual means the DataPortal starts no transaction. The Id lookup in
      ''' GetPropertiID and the INSERT run on separate connections, with no transaction opened here.
      ''' </summary>
      <Transactional(TransactionalTypes.Manual)> _
      Protected Overrides Sub DataPortal_Insert()
          ' The Id column is inserted explicitly from mId, followed by every other field in a
          ' fixed order that the parameter lists below repeat.
          Dim sqlstring As String = "INSERT INTO MST_TBL_PROPERTI (ID,IDDaerah,IDTipe,IDTransaksi,IDHadap,IDSertifikat,IDKontak,IDStatus,IDListrik,Lokasi,Harga,LT,LB,TLP,KT,KM,Gambar,Deskripsi,CreatedOn,LastUpdate,Saleable) Values (@Id,@IDDaerah,@IDTipe,@IDTransaksi,@IDHadap,@IDSertifikat,@IDKontak,@IDStatus,@IDListrik,@Lokasi,@Harga,@LT,@LB,@TLP,@KT,@KM,@Gambar,@Deskripsi,@CreatedOn,@LastUpdate,@Saleable)"

          ' GetPropertiID must run before the parameters are bound so that @Id gets the new key.
          ' For example, if 41 is the highest stored Id, mId becomes 42 and the row is inserted as
          ' 42.
          GetPropertiID()


          If getMode() = DatabaseMode.sqlserver Then
              Using conn As New SqlClient.SqlConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As SqlClient.SqlCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring

                          ' SqlClient binds these by name, but they are still added in the column
                          ' order of the INSERT so both branches read alike.
                          .Parameters.AddWithValue("@Id", mId)
                          .Parameters.AddWithValue("@IdDaerah", mIdDaerah)
                          .Parameters.AddWithValue("@IdTipe", mIdTipe)
                          .Parameters.AddWithValue("@IdTransaksi", mIdTransaksi)
                          .Parameters.AddWithValue("@IdHadap", mIdHadap)
                          .Parameters.AddWithValue("@IdSertifikat", mIdSertifikat)
                          .Parameters.AddWithValue("@IdKontak", mIdKontak)
                          .Parameters.AddWithValue("@IdStatus", mIdStatus)
                          .Parameters.AddWithValue("@IdListrik", mIdListrik)
                          .Parameters.AddWithValue("@Lokasi", mLokasi)
                          .Parameters.AddWithValue("@Harga", mHarga)

                          .Parameters.AddWithValue("@LT", mLT)
                          .Parameters.AddWithValue("@LB", mLB)
                          .Parameters.AddWithValue("@TLP", mTLP)
                          .Parameters.AddWithValue("@KT", mKT)
                          .Parameters.AddWithValue("@KM", mKM)
                          .Parameters.AddWithValue("@Gambar", mGambar)
                          .Parameters.AddWithValue("@Deskripsi", mDeskripsi)
                          ' CreatedOn and LastUpdate go in as DBValue, so an empty SmartDate is
                          ' stored as a database null.
                          .Parameters.AddWithValue("@CreatedOn", mCreatedOn.DBValue)
                          .Parameters.AddWithValue("@LastUpdate", mLastUpdate.DBValue)
                          .Parameters.AddWithValue("@Saleable", mSaleable)
                          .ExecuteScalar()

                      End With
                  End Using
              End Using
          Else
              Using conn As New OleDb.OleDbConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As OleDb.OleDbCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring

                          ' For OleDb the position is what counts: Id first, then the remaining
                          ' columns exactly as listed in the INSERT. Adding or moving a column
                          ' means editing the SQL and this list together.
                          .Parameters.AddWithValue("@Id", mId)
                          .Parameters.AddWithValue("@IdDaerah", mIdDaerah)
                          .Parameters.AddWithValue("@IdTipe", mIdTipe)
                          .Parameters.AddWithValue("@IdTransaksi", mIdTransaksi)
                          .Parameters.AddWithValue("@IdHadap", mIdHadap)
                          .Parameters.AddWithValue("@IdSertifikat", mIdSertifikat)
                          .Parameters.AddWithValue("@IdKontak", mIdKontak)
                          .Parameters.AddWithValue("@IdStatus", mIdStatus)
                          .Parameters.AddWithValue("@IdListrik", mIdListrik)
                          .Parameters.AddWithValue("@Lokasi", mLokasi)
                          .Parameters.AddWithValue("@Harga", mHarga)

                          .Parameters.AddWithValue("@LT", mLT)
                          .Parameters.AddWithValue("@LB", mLB)
                          .Parameters.AddWithValue("@TLP", mTLP)
                          .Parameters.AddWithValue("@KT", mKT)
                          .Parameters.AddWithValue("@KM", mKM)
                          .Parameters.AddWithValue("@Gambar", mGambar)
                          .Parameters.AddWithValue("@Deskripsi", mDeskripsi)
                          .Parameters.AddWithValue("@CreatedOn", mCreatedOn.DBValue)
                          .Parameters.AddWithValue("@LastUpdate", mLastUpdate.DBValue)
                          .Parameters.AddWithValue("@Saleable", mSaleable)
                          .ExecuteScalar()

                      End With
                  End Using
              End Using
          End If

      End Sub

      <Transactional(TransactionalTypes.Manual)> _
      Protected Overrides Sub DataPortal_Update()
          ' Every column except ID is rewritten from the current fields, whichever properties
          ' actually changed; ID is used only in the WHERE clause.
          Dim sqlstring As String = "UPDATE MST_TBL_Properti SET IDDaerah=@IDDaerah,IDTipe=@IdTipe,IDTransaksi=@IDTransaksi,IDHadap=@IDHadap,IDSertifikat=@IDSertifikat,IDKontak=@IDKontak,IDStatus=@IDStatus,IDListrik=@IDListrik,Lokasi=@Lokasi,Harga=@Harga,LT=@LT,LB=@LB,TLP=@TLP,KT=@KT,KM=@KM,Gambar=@Gambar,Deskripsi=@Deskripsi,CreatedOn=@CreatedOn,LastUpdate=@LastUpdate,Saleable=@saleable WHERE ID=@ID"

          If getMode() = DatabaseMode.sqlserver Then
              Using conn As New SqlClient.SqlConnection(connRealEstate6())
                  conn.Open()

                  ' The UPDATE runs only when the object is dirty. The connection is opened either
                  ' way, so a clean object costs a connection but no command.
                  If MyBase.IsDirty Then
                      Using cmd As SqlClient.SqlCommand = conn.CreateCommand()
                          With cmd
                              .CommandType = CommandType.Text
                              .CommandText = sqlstring

                              .Parameters.AddWithValue("@IdDaerah", mIdDaerah)
                              .Parameters.AddWithValue("@IdTipe", mIdTipe)
                              .Parameters.AddWithValue("@IdTransaksi", mIdTransaksi)
                              .Parameters.AddWithValue("@IdHadap", mIdHadap)
                              .Parameters.AddWithValue("@IdSertifikat", mIdSertifikat)
                              .Parameters.AddWithValue("@IdKontak", mIdKontak)
                              .Parameters.AddWithValue("@IdStatus", mIdStatus)
                              .Parameters.AddWithValue("@IdListrik", mIdListrik)
                              .Parameters.AddWithValue("@Lokasi", mLokasi)
                              .Parameters.AddWithValue("@Harga", mHarga)

                              .Parameters.AddWithValue("@LT", mLT)
                              .Parameters.AddWithValue("@LB", mLB)
                              .Parameters.AddWithValue("@TLP", mTLP)
                              .Parameters.AddWithValue("@KT", mKT)
                              .Parameters.AddWithValue("@KM", mKM)
                              .Parameters.AddWithValue("@Gambar", mGambar)
                              .Parameters.AddWithValue("@Deskripsi", mDeskripsi)
                              .Parameters.AddWithValue("@CreatedOn", mCreatedOn.DBValue)
                              .Parameters.AddWithValue("@LastUpdate", mLastUpdate.DBValue)
                              .Parameters.AddWithValue("@Saleable", mSaleable)

                              ' @Id is added last because ID is the final placeholder, in the
                              ' WHERE clause; OleDb relies on that position to bind it to ID.
                              .Parameters.AddWithValue("@Id", mId)

                              .ExecuteNonQuery()
                          End With
                      End Using
                  End If
              End Using
          Else
              ' OleDb branch of the update: same statement, same dirty check, parameters in
              ' placeholder order.
              Using conn As New OleDb.OleDbConnection(connRealEstate6())
                  conn.Open()

                  ' Same dirty gate as the SqlClient branch; both read MyBase.IsDirty, so the
                  ' IsDirty override above does not change this decision.
                  If MyBase.IsDirty Then
                      Using cmd As OleDb.OleDbCommand = conn.CreateCommand()
                          With cmd
                              .CommandType = CommandType.Text
                              .CommandText = sqlstring

                              .Parameters.AddWithValue("@IdDaerah", mIdDaerah)
                              .Parameters.AddWithValue("@IdTipe", mIdTipe)
                              .Parameters.AddWithValue("@IdTransaksi", mIdTransaksi)
                              .Parameters.AddWithValue("@IdHadap", mIdHadap)
                              .Parameters.AddWithValue("@IdSertifikat", mIdSertifikat)
                              .Parameters.AddWithValue("@IdKontak", mIdKontak)
                              .Parameters.AddWithValue("@IdStatus", mIdStatus)
                              .Parameters.AddWithValue("@IdListrik", mIdListrik)
                              .Parameters.AddWithValue("@Lokasi", mLokasi)
                              .Parameters.AddWithValue("@Harga", mHarga)

                              .Parameters.AddWithValue("@LT", mLT)
                              .Parameters.AddWithValue("@LB", mLB)
                              .Parameters.AddWithValue("@TLP", mTLP)
                              .Parameters.AddWithValue("@KT", mKT)
                              .Parameters.AddWithValue("@KM", mKM)
                              .Parameters.AddWithValue("@Gambar", mGambar)
                              .Parameters.AddWithValue("@Deskripsi", mDeskripsi)
                              .Parameters.AddWithValue("@CreatedOn", mCreatedOn.DBValue)
                              .Parameters.AddWithValue("@LastUpdate", mLastUpdate.DBValue)
                              .Parameters.AddWithValue("@Saleable", mSaleable)

                              ' Again last, matching the WHERE placeholder position for OleDb.
                              .Parameters.AddWithValue("@Id", mId)

                              .ExecuteNonQuery()
                          End With
                      End Using
                  End If
              End Using
          End If
      End Sub

      ''' <summary>
      ''' DeleteSelf runs when Save is called on an object marked deleted. It builds an Id Criteria
      ''' from mId and reuses DataPortal_Delete, so both delete paths share one statement.
      ''' </summary>
      <Transactional(TransactionalTypes.Manual)> _
      Protected Overrides Sub DataPortal_DeleteSelf()
          DataPortal_Delete(New Criteria(mId))
      End Sub

      ''' <summary>
      ''' Deletes one row by primary key; the statement has a single placeholder.
      ''' </summary>
      <Transactional(TransactionalTypes.Manual)> _
      Private Overloads Sub DataPortal_Delete(ByVal Criteria As Criteria)
          Dim sqlstring As String = "DELETE FROM MST_TBL_Properti WHERE ID=@ID"

          If getMode() = DatabaseMode.sqlserver Then
              Using conn As New SqlClient.SqlConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As SqlClient.SqlCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring

                          If Not Criteria.CriteriaInfo Is Nothing Then
                              .Parameters.AddWithValue("@IdDaerah", Criteria.CriteriaInfo.IdDaerah)
                              .Parameters.AddWithValue("@IdTransaksi", Criteria.CriteriaInfo.IdTransaksi)
                              .Parameters.AddWithValue("@IdHadap", Criteria.CriteriaInfo.IdHadap)
                              .Parameters.AddWithValue("@IdSertifikat", Criteria.CriteriaInfo.IdSertifikat)
                              .Parameters.AddWithValue("@IdKontak", Criteria.CriteriaInfo.IdKontak)
                              .Parameters.AddWithValue("@IdStatus", Criteria.CriteriaInfo.IdStatus)
                              .Parameters.AddWithValue("@Lokasi", Criteria.CriteriaInfo.Lokasi)
                              .Parameters.AddWithValue("@Harga", Criteria.CriteriaInfo.Harga)

                              .Parameters.AddWithValue("@LT", Criteria.CriteriaInfo.LT)
                              .Parameters.AddWithValue("@LB", Criteria.CriteriaInfo.LB)
                              .Parameters.AddWithValue("@TLP", Criteria.CriteriaInfo.TLP)
                              .Parameters.AddWithValue("@KT", Criteria.CriteriaInfo.KT)
                              .Parameters.AddWithValue("@KM", Criteria.CriteriaInfo.KM)
                              .Parameters.AddWithValue("@Gambar", Criteria.CriteriaInfo.Gambar)
                              .Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
                              .Parameters.AddWithValue("@CreatedOn", Criteria.CriteriaInfo.CreatedOn.DBValue)

                              .Parameters.AddWithValue("@LastUpdate", Criteria.CriteriaInfo.LastUpdate.DBValue)
                              .Parameters.AddWithValue("@Saleable", Criteria.CriteriaInfo.Saleable)

                          Else
                              ' Criteria.Id provides the key: the caller's value for
                              ' DeleteProperti, or mId for DeleteSelf.
                              .Parameters.AddWithValue("@Id", Criteria.Id)
                          End If
                          ' ExecuteNonQuery returns the number of affected rows, which is
                          ' discarded here, so deleting an Id that is not in the table finishes
                          ' without an error.
                          .ExecuteNonQuery()
                      End With
                  End Using
              End Using
          Else
              Using conn As New OleDb.OleDbConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As OleDb.OleDbCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring

                          If Not Criteria.CriteriaInfo Is Nothing Then
                              .Parameters.AddWithValue("@IdDaerah", Criteria.CriteriaInfo.IdDaerah)
                              .Parameters.AddWithValue("@IdTransaksi", Criteria.CriteriaInfo.IdTransaksi)
                              .Parameters.AddWithValue("@IdHadap", Criteria.CriteriaInfo.IdHadap)
                              .Parameters.AddWithValue("@IdSertifikat", Criteria.CriteriaInfo.IdSertifikat)
                              .Parameters.AddWithValue("@IdKontak", Criteria.CriteriaInfo.IdKontak)
                              .Parameters.AddWithValue("@IdStatus", Criteria.CriteriaInfo.IdStatus)
                              .Parameters.AddWithValue("@Lokasi", Criteria.CriteriaInfo.Lokasi)
                              .Parameters.AddWithValue("@Harga", Criteria.CriteriaInfo.Harga)

                              .Parameters.AddWithValue("@LT", Criteria.CriteriaInfo.LT)
                              .Parameters.AddWithValue("@LB", Criteria.CriteriaInfo.LB)
                              .Parameters.AddWithValue("@TLP", Criteria.CriteriaInfo.TLP)
                              .Parameters.AddWithValue("@KT", Criteria.CriteriaInfo.KT)
                              .Parameters.AddWithValue("@KM", Criteria.CriteriaInfo.KM)
                              .Parameters.AddWithValue("@Gambar", Criteria.CriteriaInfo.Gambar)
                              .Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
                              .Parameters.AddWithValue("@CreatedOn", Criteria.CriteriaInfo.CreatedOn.DBValue)

                              .Parameters.AddWithValue("@LastUpdate", Criteria.CriteriaInfo.LastUpdate.DBValue)
                              .Parameters.AddWithValue("@Saleable", Criteria.CriteriaInfo.Saleable)

                          Else
                              .Parameters.AddWithValue("@Id", Criteria.Id)
                          End If
                          .ExecuteNonQuery()
                      End With
                  End Using
              End Using
          End If


      End Sub

#Region " Exists "

      ''' <summary>
      ''' Exists sends an ExistsCommand through the DataPortal and reads the flag from the returned
      ''' instance, because the command may run elsewhere and come back as a copy.
      ''' </summary>
      Public Shared Function Exists(ByVal Id As Integer) As Boolean
          Dim result As ExistsCommand = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
          Return result.Exists
      End Function

#Region "Types"

      ''' <summary>
      ''' Criteria carries either an Id or a CriteriaInfo. DataPortal_Fetch picks its branch by
      ''' testing CriteriaInfo for Nothing, never by looking at Id.
      ''' </summary>
      <Serializable()> _
      Private Class Criteria
          ''' <summary>
          ''' The -1 default remains when the CriteriaInfo constructor is used, so Id is meaningless
          ''' in that case.
          ''' </summary>
          Public Id As Integer = -1
          Public CriteriaInfo As CriteriaInfo
          Public Sub New(ByVal Id As Integer)
              Me.Id = Id
          End Sub
          Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
              Me.CriteriaInfo = CriteriaInfo
          End Sub
          ''' <summary>
          ''' The parameterless constructor leaves Id at -1 and CriteriaInfo as Nothing, so a fetch
          ''' with it would query Id = -1.
          ''' </summary>
          Public Sub New()
          End Sub
      End Class

      ''' <summary>
      ''' CriteriaInfo is the public search record for GetProperti(CriteriaInfo). Its constructor is
      ''' private, so outside code gets one only through NewCriteriaInfo.
      ''' </summary>
      <Serializable()> _
      Public Class CriteriaInfo
          ''' <summary>
          ''' The defaults are -1 for numbers and the empty string for text. The fetch SQL compares
          ''' them with =, so they are matched literally and must be overwritten with the exact
          ''' stored values.
          ''' </summary>
          Private mIdDaerah As Integer = -1
          Private mIdTransaksi As Integer = -1
          Private mIdHadap As Integer = -1
          Private mIdSertifikat As Integer = -1
          Private mIdKontak As Integer = -1
          Private mIdStatus As Integer = -1
          Private mLokasi As String = String.Empty
          Private mHarga As Long = -1

          Private mLT As Integer = -1
          Private mLB As Integer = -1
          Private mTLP As Integer = -1
          Private mKT As Integer = -1
          Private mKM As Integer = -1
          Private mGambar As String = String.Empty
          Private mDeskripsi As String = String.Empty
          ''' <summary>
          ''' CreatedOn, LastUpdate and Saleable have no initializer, so they start as the SmartDate
          ''' structure default and False; the fetch binds them through DBValue and as they are.
          ''' </summary>
          Private mCreatedOn As SmartDate
          Private mLastUpdate As SmartDate
          Private mSaleable As Boolean

          ''' <summary>
          ''' These properties simply store and return values, with no authorization checks and no
          ''' dirty tracking, unlike the properties on Properti.
          ''' </summary>
          Public Property IdDaerah() As Integer
              Get
                  Return mIdDaerah
              End Get
              Set(ByVal Value As Integer)
                  mIdDaerah = Value
              End Set
          End Property
          Public Property IdTransaksi() As Integer
              Get
                  Return mIdTransaksi
              End Get
              Set(ByVal Value As Integer)
                  mIdTransaksi = Value
              End Set
          End Property
          Public Property IdHadap() As Integer
              Get
                  Return mIdHadap
              End Get
              Set(ByVal Value As Integer)
                  mIdHadap = Value
              End Set
          End Property
          Public Property IdSertifikat() As Integer
              Get
                  Return mIdSertifikat
              End Get
              Set(ByVal Value As Integer)
                  mIdSertifikat = Value
              End Set
          End Property
          Public Property IdKontak() As Integer
              Get
                  Return mIdKontak
              End Get
              Set(ByVal Value As Integer)
                  mIdKontak = Value
              End Set
          End Property
          Public Property IdStatus() As Integer
              Get
                  Return mIdStatus
              End Get
              Set(ByVal Value As Integer)
                  mIdStatus = Value
              End Set
          End Property

          Public Property Lokasi() As String
              Get
                  Return mLokasi
              End Get
              Set(ByVal Value As String)
                  mLokasi = Value
              End Set
          End Property

          Public Property Harga() As Long
              Get
                  Return mHarga
              End Get
              Set(ByVal Value As Long)
                  mHarga = Value
              End Set
          End Property


          Public Property LT() As Integer
              Get
                  Return mLT
              End Get
              Set(ByVal Value As Integer)
                  mLT = Value
              End Set
          End Property
          Public Property LB() As Integer
              Get
                  Return mLB
              End Get
              Set(ByVal Value As Integer)
                  mLB = Value
              End Set
          End Property
          Public Property TLP() As Integer
              Get
                  Return mTLP
              End Get
              Set(ByVal Value As Integer)
                  mTLP = Value
              End Set
          End Property
          Public Property KT() As Integer
              Get
                  Return mKT
              End Get
              Set(ByVal Value As Integer)
                  mKT = Value
              End Set
          End Property
          Public Property KM() As Integer
              Get
                  Return mKM
              End Get
              Set(ByVal Value As Integer)
                  mKM = Value
              End Set
          End Property
          Public Property Gambar() As String
              Get
                  Return mGambar
              End Get
              Set(ByVal Value As String)
                  mGambar = Value
              End Set
          End Property

          
          Public Property Deskripsi() As String
              Get
                  Return mDeskripsi
              End Get
              Set(ByVal Value As String)
                  mDeskripsi = Value
              End Set
          End Property

          ''' <summary>
          ''' Unlike Properti.CreatedOn, this property exposes the SmartDate itself, so the caller
          ''' sets a date value, not text, and the fetch sends its DBValue.
          ''' </summary>
          Public Property CreatedOn() As SmartDate
              Get
                  Return mCreatedOn
              End Get
              Set(ByVal Value As SmartDate)
                  mCreatedOn = Value
              End Set
          End Property
          ''' <summary>
          ''' LastUpdate is also a SmartDate and takes part in the equality match, so a criteria
          ''' lookup must carry the exact stored timestamp.
          ''' </summary>
          Public Property LastUpdate() As SmartDate
              Get
                  Return mLastUpdate
              End Get
              Set(ByVal Value As SmartDate)
                  mLastUpdate = Value
              End Set
          End Property


          Public Property Saleable() As Boolean
              Get
                  Return mSaleable
              End Get
              Set(ByVal Value As Boolean)
                  mSaleable = Value
              End Set
          End Property

          ''' <summary>
          ''' NewCriteriaInfo is the only way to create a CriteriaInfo from outside; each call
          ''' returns a fresh instance with all the defaults above.
          ''' </summary>
          Public Shared Function NewCriteriaInfo() As CriteriaInfo
              Return New CriteriaInfo
          End Function

          Private Sub New()

          End Sub

      End Class

      ''' <summary>
      ''' ExistsCommand runs one key lookup where the DataPortal executes it and carries the answer
      ''' back in mExists.
      ''' </summary>
      <Serializable()> _
  Private Class ExistsCommand
          Inherits CommandBase

          ''' <summary>
          ''' mId is set by the constructor and serialized with the command to where
          ''' DataPortal_Execute runs; mExists is False until the command runs.
          ''' </summary>
          Private mId As Integer = -1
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

              ' Selecting only the Id column lets ExecuteScalar return the matching Id directly.
              Dim sqlstring As String = "SELECT Id FROM MST_TBL_PROPERTI WHERE Id = @Id"

              If getMode() = DatabaseMode.sqlserver Then
                  Using connection As New System.Data.SqlClient.SqlConnection(connRealEstate6())
                      connection.Open()

                      Using command As SqlClient.SqlCommand = connection.CreateCommand
                          With command
                              .CommandType = CommandType.Text
                              .CommandText = sqlstring

                              .Parameters.AddWithValue("@Id", mId)
                              ' ExecuteScalar returns the first column of the first row, or
                              ' Nothing when no row matches, and Convert.ToInt32(Nothing) gives 0.
                              ' If Id 7 exists, the result is 7 and mExists becomes True; with no
                              ' row, it is 0 and mExists is False.
                              Dim result As Integer = System.Convert.ToInt32(.ExecuteScalar)
                              mExists = (result > 0)
                          End With
                      End Using
                  End Using
              Else
                  ' OleDb branch with the same single-parameter query and the same result test.
                  Using connection As New OleDb.OleDbConnection(connRealEstate6())
                      connection.Open()

                      Using command As OleDb.OleDbCommand = connection.CreateCommand
                          With command
                              .CommandType = CommandType.Text
                              .CommandText = sqlstring

                              ' With only one placeholder, OleDb's positional binding matches @Id
                              ' correctly.
                              .Parameters.AddWithValue("@Id", mId)
                              Dim result As Integer = System.Convert.ToInt32(.ExecuteScalar)
                              mExists = (result > 0)
                          End With
                      End Using
                  End Using
              End If

          End Sub

      End Class
#End Region


      ''' <summary>
      ''' GetPropertiID computes the next key as the highest stored Id plus one and writes it
      ''' straight into mId. DataPortal_Insert calls it first, and nothing else sets the key of a
      ''' new row.
      ''' </summary>
      Private Sub GetPropertiID()

          ' max() without GROUP BY always produces exactly one row, which is why the reader below
          ' is not tested for rows.
          Dim sqlstring As String = "SELECT max(Id) FROM MST_TBL_Properti"

          If getMode() = DatabaseMode.sqlserver Then
              Using conn As New SqlClient.SqlConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As SqlClient.SqlCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring

                          Using r As New Csla.Data.SafeDataReader(.ExecuteReader)
                              ' The return value of Read is not checked because the aggregate
                              ' query above always yields one row.
                              r.Read()
                              With r
                                  ' r(0) is the raw maximum. Adding 1 and converting to Int32
                                  ' gives the new key, for example 99 becomes 100.
                                  mId = CType(r(0) + 1, Int32)
                              End With
                          End Using
                      End With
                  End Using
              End Using
          Else
              ' OleDb branch: it runs the same aggregate and computes mId in the same way as the
              ' SqlClient branch.
              Using conn As New OleDb.OleDbConnection(connRealEstate6())
                  conn.Open()

                  Using cmd As OleDb.OleDbCommand = conn.CreateCommand()
                      With cmd
                          .CommandType = CommandType.Text
                          .CommandText = sqlstring

                          Using r As New Csla.Data.SafeDataReader(.ExecuteReader)
                              r.Read()
                              With r
                                  ' Same computation as the SqlClient branch; both must give the
                                  ' same key for the same table contents.
                                  mId = CType(r(0) + 1, Int32)
                              End With
                          End Using
                      End With
                  End Using
              End Using
          End If

      End Sub
#End Region

  End Class
