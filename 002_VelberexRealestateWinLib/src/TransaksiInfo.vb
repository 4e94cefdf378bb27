' Read-only snapshot of one MST_TBL_Transaksi row, built by TransaksiList from a SafeDataReader
' positioned on that row. The setters are Friend, so only code in this assembly can change the
' values.
Imports System.Data.OleDb
Imports Csla

<Serializable()> _
Public Class TransaksiInfo
    Inherits ReadOnlyBase(Of TransaksiInfo)

#Region "Properties Binding"
    Private mId As Int64 = -1
    Private mTransaksi As String = String.Empty

    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Friend Set(ByVal value As Int64)
            mId = value
        End Set
    End Property

    Public Property Transaksi() As String
        Get
            Return mTransaksi
        End Get
        Friend Set(ByVal value As String)
            mTransaksi = value
        End Set
    End Property


    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function
#End Region

    ''' <summary>
    ''' Returns the Id, converted implicitly to text, so a bound list shows the numeric key rather
    ''' than the Transaksi name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mId
    End Function

    Private Sub New()

    End Sub

#Region "Data Access"
    ''' <summary>
    ''' Reads the reader's current row without advancing it, because the caller's Read loop controls
    ''' movement.
    ''' </summary>
    Friend Sub New(ByVal dr As Csla.Data.SafeDataReader)
        With dr
            mId = CLng(dr("Id"))
            mTransaksi = .GetString("Transaksi")
        End With
    End Sub
#End Region
End Class
