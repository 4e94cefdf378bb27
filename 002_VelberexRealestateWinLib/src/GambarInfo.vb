' Read-only snapshot of one MST_TBL_Gambar row, filled from the current row of a SafeDataReader by
' the Friend constructor; GambarList creates one per row it reads.
Imports System
Imports System.Text
Imports Csla
Imports Csla.Data
Imports Velberex.Realestate.Win.Lib.Database
<Serializable()> _
    Public Class GambarInfo
    Inherits ReadOnlyBase(Of GambarInfo)

#Region " Business Properties and Methods "

    Private mId As Integer = -1
    Private mNama As String = String.Empty
    Private mPath As String = String.Empty
    Private mIdProperti As Integer = -1

    ''' <summary>
    ''' Setters are Friend, so only code in this library can change a value after loading.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return mId
        End Get
        Friend Set(ByVal value As Integer)
            mId = value
        End Set
    End Property

    Public Property Nama() As String
        Get
            Return mNama
        End Get
        Friend Set(ByVal value As String)
            mNama = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return mPath
        End Get
        Friend Set(ByVal value As String)
            mPath = value
        End Set
    End Property

    Public Property IdProperti() As Integer
        Get
            Return mIdProperti
        End Get
        Friend Set(ByVal value As Integer)
            mIdProperti = value
        End Set
    End Property

    ''' <summary>
    ''' Makes equality follow the Id, which GambarList.Contains(GambarInfo) relies on.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    Public Overrides Function ToString() As String
        ' Returns the Id as text, for example "8".
        Return CStr(mId)
    End Function

#End Region

#Region " Compare overrides "
#End Region

#Region " Authorization Rules "

#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' Private so instances come only from a data reader row.
    ''' </summary>
    Private Sub New()

    End Sub

    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            ' Columns are read by name from whatever row the reader is on, so the caller must have
            ' called Read first.
            mId = CInt(.Item("Id"))
            mNama = .GetString("Nama")
            mPath = .GetString("Path")
            mIdProperti = CInt(.Item("IdProperti"))
        End With
    End Sub

#End Region

End Class
