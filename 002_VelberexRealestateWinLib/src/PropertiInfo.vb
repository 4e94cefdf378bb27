' A read-only CSLA business object holding one property listing: foreign key ids, the display
' texts that go with them, price, measurements, picture and description text, two dates and a
' saleable flag. Its only loader here is the Friend constructor, which copies one data reader row
' into the private fields. Every property has a public getter and a Friend setter, so code outside
' this assembly can read values but never change them. Identity is the integer id, which both
' GetIdValue and ToString return.
Imports Csla

''' <summary>
''' ReadOnly class.
''' </summary>
<Serializable()> _
Public Class PropertiInfo
    Inherits ReadOnlyBase(Of PropertiInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Key fields; each one is paired with a text field further down (IdDaerah with Daerah, IdTipe
    ''' with Tipe, and so on), and both halves of each pair come from the same row.
    ''' </summary>
    Private mId As Integer
    Private mIdDaerah As Integer
    Private mIdTransaksi As Integer
    Private mIdHadap As Integer
    Private mIdSertifikat As Integer
    Private mIdKontak As Integer
    Private mIdStatus As Integer
    Private mIdTipe As Integer
    Private mIdListrik As Integer
    Private mLokasi As String
    ''' <summary>
    ''' Held as Long rather than Integer, the only 64-bit field, so prices above Integer.MaxValue
    ''' (2,147,483,647) still fit.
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
    ''' SmartDate values that the CreatedOn and LastUpdate properties expose only as text.
    ''' </summary>
    Private mCreatedOn As SmartDate
    Private mLastUpdate As SmartDate

    ''' <summary>
    ''' Texts for the keys above, copied straight from the row; nothing here resolves them from the
    ''' Id fields, so a key and its text agree only as far as the source row does.
    ''' </summary>
    Private mDaerah As String
    Private mTipe As String
    Private mTransaksi As String
    Private mHadap As String
    Private mSertifikat As String
    Private mKontak As String
    Private mStatus As String
    Private mListrik As String
    Private mSaleable As Boolean


    ''' <summary>
    ''' The same pattern repeats for every property below: a public getter and a Friend setter with
    ''' no validation, rule checking or change notification.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Integer)
            mId = Value
        End Set
    End Property
    Public Property IdDaerah() As Integer
        Get
            Return mIdDaerah
        End Get
        Friend Set(ByVal Value As Integer)
            mIdDaerah = Value
        End Set
    End Property
    Public Property IdTransaksi() As Integer
        Get
            Return mIdTransaksi
        End Get
        Friend Set(ByVal Value As Integer)
            mIdTransaksi = Value
        End Set
    End Property
    Public Property IdHadap() As Integer
        Get
            Return mIdHadap
        End Get
        Friend Set(ByVal Value As Integer)
            mIdHadap = Value
        End Set
    End Property
    Public Property IdSertifikat() As Integer
        Get
            Return mIdSertifikat
        End Get
        Friend Set(ByVal Value As Integer)
            mIdSertifikat = Value
        End Set
    End Property
    Public Property IdKontak() As Integer
        Get
            Return mIdKontak
        End Get
        Friend Set(ByVal Value As Integer)
            mIdKontak = Value
        End Set
    End Property
    Public Property IdStatus() As Integer
        Get
            Return mIdStatus
        End Get
        Friend Set(ByVal Value As Integer)
            mIdStatus = Value
        End Set
    End Property
    Public Property IdTipe() As Integer
        Get
            Return mIdTipe
        End Get
        Friend Set(ByVal Value As Integer)
            mIdTipe = Value
        End Set
    End Property
    Public Property IdListrik() As Integer
        Get
            Return mIdListrik
        End Get
        Friend Set(ByVal Value As Integer)
            mIdListrik = Value
        End Set
    End Property
    Public Property Lokasi() As String
        Get
            Return mLokasi
        End Get
        Friend Set(ByVal Value As String)
            mLokasi = Value
        End Set
    End Property
    Public Property Harga() As Long
        Get
            Return mHarga
        End Get
        Friend Set(ByVal Value As Long)
            mHarga = Value
        End Set
    End Property
    Public Property LT() As Integer
        Get
            Return mLT
        End Get
        Friend Set(ByVal Value As Integer)
            mLT = Value
        End Set
    End Property
    Public Property LB() As Integer
        Get
            Return mLB
        End Get
        Friend Set(ByVal Value As Integer)
            mLB = Value
        End Set
    End Property
    Public Property TLP() As Integer
        Get
            Return mTLP
        End Get
        Friend Set(ByVal Value As Integer)
            mTLP = Value
        End Set
    End Property
    Public Property KT() As Integer
        Get
            Return mKT
        End Get
        Friend Set(ByVal Value As Integer)
            mKT = Value
        End Set
    End Property
    Public Property KM() As Integer
        Get
            Return mKM
        End Get
        Friend Set(ByVal Value As Integer)
            mKM = Value
        End Set
    End Property
    Public Property Gambar() As String
        Get
            Return mGambar
        End Get
        Friend Set(ByVal Value As String)
            mGambar = Value
        End Set
    End Property
    Public Property Deskripsi() As String
        Get
            Return mDeskripsi
        End Get
        Friend Set(ByVal Value As String)
            mDeskripsi = Value
        End Set
    End Property

    ''' <summary>
    ''' Returned as SmartDate.Text, so callers get a formatted string, and an empty SmartDate comes
    ''' back as an empty string. The setter parses text back into the SmartDate field, and a string
    ''' that cannot be parsed as a date throws.
    ''' </summary>
    Public Property CreatedOn() As String
        Get
            Return mCreatedOn.Text
        End Get
        Friend Set(ByVal Value As String)
            mCreatedOn.Text = Value
        End Set
    End Property
    Public Property LastUpdate() As String
        Get
            Return mLastUpdate.Text
        End Get
        Friend Set(ByVal Value As String)
            mLastUpdate.Text = Value
        End Set
    End Property
    Public Property Daerah() As String
        Get
            Return mDaerah
        End Get
        Friend Set(ByVal Value As String)
            mDaerah = Value
        End Set
    End Property
    Public Property Tipe() As String
        Get
            Return mTipe
        End Get
        Friend Set(ByVal Value As String)
            mTipe = Value
        End Set
    End Property
    Public Property Transaksi() As String
        Get
            Return mTransaksi
        End Get
        Friend Set(ByVal Value As String)
            mTransaksi = Value
        End Set
    End Property
    Public Property Hadap() As String
        Get
            Return mHadap
        End Get
        Friend Set(ByVal Value As String)
            mHadap = Value
        End Set
    End Property
    Public Property Sertifikat() As String
        Get
            Return mSertifikat
        End Get
        Friend Set(ByVal Value As String)
            mSertifikat = Value
        End Set
    End Property
    Public Property Kontak() As String
        Get
            Return mKontak
        End Get
        Friend Set(ByVal Value As String)
            mKontak = Value
        End Set
    End Property
    Public Property Status() As String
        Get
            Return mStatus
        End Get
        Friend Set(ByVal Value As String)
            mStatus = Value
        End Set
    End Property
    Public Property Listrik() As String
        Get
            Return mListrik
        End Get
        Friend Set(ByVal Value As String)
            mListrik = Value
        End Set
    End Property
    Public Property Saleable() As Boolean
        Get
            Return mSaleable
        End Get
        Friend Set(ByVal Value As Boolean)
            mSaleable = Value
        End Set
    End Property
    ''' <summary>
    ''' CSLA's ReadOnlyBase uses this value as the object's identity when comparing instances, so
    ''' two PropertiInfo objects with the same mId compare as equal even if their other fields
    ''' differ.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' Renders only the id, so a list control bound without a display member shows 42 for the
    ''' listing whose Id is 42.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return CStr(mId)
    End Function

    ''' <summary>
    ''' Reads one row of MST_VIEW_PROPERTI; the caller has already advanced the reader with Read.
    ''' </summary>
    Friend Sub New(ByVal dr As Csla.Data.SafeDataReader)
        ' SafeDataReader reads each column by name and returns 0, an empty string, False or an
        ' empty SmartDate in place of DBNull. A column name that the row lacks throws.
        With dr
            mId = .GetInt32("Id")
            mIdDaerah = .GetInt32("IdDaerah")
            mIdTransaksi = .GetInt32("IdTransaksi")
            mIdHadap = .GetInt32("IdHadap")
            mIdSertifikat = .GetInt32("IdSertifikat")
            mIdKontak = .GetInt32("IdKontak")
            mIdStatus = .GetInt32("IdStatus")
            mIdTipe = .GetInt32("IdTipe")
            mIdListrik = .GetInt32("IdListrik")
            mLokasi = .GetString("Lokasi")
            ' Read through Item and CLng rather than a typed getter, so this column gets none of
            ' SafeDataReader's null handling: a DBNull here throws InvalidCastException. Any
            ' numeric type converts, and a fractional value is rounded to even, so 1500.5 becomes
            ' 1500 and 1501.5 becomes 1502.
            mHarga = CLng(.Item("Harga"))
            mLT = .GetInt32("LT")
            mLB = .GetInt32("LB")
            mTLP = .GetInt32("TLP")
            mKT = .GetInt32("KT")
            mKM = .GetInt32("KM")
            mGambar = .GetString("Gambar")
            mDeskripsi = .GetString("Deskripsi")
            ' A null date becomes an empty SmartDate, which the CreatedOn property then reports as
            ' an empty string.
            mCreatedOn = .GetSmartDate("CreatedOn")
            mLastUpdate = .GetSmartDate("LastUpdate")
            mDaerah = .GetString("Daerah")
            mTipe = .GetString("Tipe")
            mTransaksi = .GetString("Transaksi")
            mHadap = .GetString("Hadap")
            mSertifikat = .GetString("Sertifikat")
            mKontak = .GetString("Kontak")
            mStatus = .GetString("Status")
            mListrik = .GetString("Listrik")
            ' A null here reads as False.
            mSaleable = .GetBoolean("Saleable")
        End With
    End Sub

#End Region
End Class
