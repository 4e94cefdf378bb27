' Read-only snapshot of one contact group, holding its Id and name. The Friend constructor fills
' it from the current row of a SafeDataReader, and KelompokList's fetch calls it once per row. The
' setters are Friend, so only this assembly can change values after loading.
Imports System
Imports Csla
Imports Csla.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb


<Serializable()> _
Public Class KelompokInfo
    Inherits ReadOnlyBase(Of KelompokInfo)

    '#Region "Business Methods"

    Private mId As Long = -1
    Private mKelompok As String = String.Empty


    Public Property Id() As Long
        Get
           Id = mId
        End Get
        Friend Set(ByVal value As Long)
            mId = value
        End Set
     End Property

    Public Property Kelompok() As String
        Get
            Kelompok = mKelompok
        End Get
        Friend Set(ByVal value As String)
            mKelompok = value
        End Set
    End Property


    '#Region " Validation Rules "

    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function


    Public Overrides Function ToString() As String
        ' Returns the Id as text through implicit conversion, so Id 7 shows as "7" and list
        ' controls display the Id rather than the name.
        Return mId
    End Function
    '    #End Region

    '#End Region

    '#Region "Factory Methods"


    Private Sub New()

    End Sub

    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            Me.mId = .Item("Id")
            Me.mKelompok = .GetString("Kelompok")
        End With
    End Sub

    '#End Region


End Class
