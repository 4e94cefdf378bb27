' Holds one read-only contact row. A KontakList fetch passes each SafeDataReader row to the Friend
' constructor, which copies eleven columns into private fields, and the public getters expose
' them. The setters are Friend, so code outside the assembly can only read the values. The Id
' serves both as the object's identity for the CSLA base class and as its text form.
Imports Csla
Imports Csla.Data

<Serializable()> _
Public Class KontakInfo
    Inherits ReadOnlyBase(Of KontakInfo)

    ''' <summary>
    ''' -1 marks an Id that was never loaded; the reader constructor overwrites it, as it does
    ''' mIdKelompok's -1 below.
    ''' </summary>
    Private mId As Long = -1
    Private mNama As String = String.Empty
    Private mAlamat As String = String.Empty
    Private mKota As String = String.Empty
    Private mKodePos As String = String.Empty
    Private mTelepon As String = String.Empty
    Private mHandphone As String = String.Empty
    Private mEmail As String = String.Empty
    Private mDeskripsi As String = String.Empty
    Private mIdKelompok As Long = -1
    Private mKelompok As String = String.Empty

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property Nama() As String
        Get
            Return mNama
        End Get
        Friend Set(ByVal Value As String)
            mNama = Value
        End Set
    End Property

    Public Property Alamat() As String
        Get
            Return mAlamat
        End Get
        Friend Set(ByVal Value As String)
            mAlamat = Value
        End Set
    End Property

    Public Property Kota() As String
        Get
            Return mKota
        End Get
        Friend Set(ByVal Value As String)
            mKota = Value
        End Set
    End Property

    Public Property KodePos() As String
        Get
            Return mKodePos
        End Get
        Friend Set(ByVal Value As String)
            mKodePos = Value
        End Set
    End Property

    Public Property Telepon() As String
        Get
            Return mTelepon
        End Get
        Friend Set(ByVal Value As String)
            mTelepon = Value
        End Set
    End Property

    Public Property Handphone() As String
        Get
            Return mHandphone
        End Get
        Friend Set(ByVal Value As String)
            mHandphone = Value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return mEmail
        End Get
        Friend Set(ByVal Value As String)
            mEmail = Value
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

    Public Property IdKelompok() As Long
        Get
            Return mIdKelompok
        End Get
        Friend Set(ByVal Value As Long)
            mIdKelompok = Value
        End Set
    End Property

    Public Property Kelompok() As String
        Get
            Return mKelompok
        End Get
        Friend Set(ByVal Value As String)
            mKelompok = Value
        End Set
    End Property

    ''' <summary>
    ''' The CSLA base class uses this value for identity, so two instances with the same Id compare
    ''' as equal; KontakList.Contains(KontakInfo) relies on this.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    Public Overrides Function ToString() As String
        ' Turns the numeric Id into text: an Id of 42 gives "42", and an object never loaded from
        ' a row gives "-1".
        Return CType(mId, String)
    End Function

#Region " Data Access "
    ''' <summary>
    ''' Private, so within this assembly instances come only from the reader constructor below.
    ''' </summary>
    Private Sub New()
        ' do nothing
    End Sub


    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            ' The two Long columns are read through Item and CType, so an integer column of any
            ' width widens to Long; a database NULL here would make the cast throw.
            mId = CType(.Item("Id"), Long)
            ' SafeDataReader.GetString returns an empty string for NULL, so the text fields never
            ' hold Nothing.
            mNama = .GetString("Nama")
            mAlamat = .GetString("Alamat")
            mKota = .GetString("Kota")
            mKodePos = .GetString("KodePos")
            mTelepon = .GetString("Telepon")
            mHandphone = .GetString("Handphone")
            mEmail = .GetString("Email")
            mDeskripsi = .GetString("Deskripsi")
            mIdKelompok = CType(.Item("IdKelompok"), Long)
            mKelompok = .GetString("Kelompok")
        End With
    End Sub
#End Region

End Class
