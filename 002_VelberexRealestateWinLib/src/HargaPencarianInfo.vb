' Holds one search price range row as a read-only CSLA object; its Friend constructor fills it
' from the current row of a SafeDataReader and is what HargaPencarianList calls for each row it
' reads.
Imports Csla
Imports Csla.DataPortal
Imports Csla.Data

Imports System.Data
Imports System.Data.SqlClient

<Serializable()> Public Class HargaPencarianInfo
    Inherits ReadOnlyBase(Of HargaPencarianInfo)

    Private mId As Long = -1
    Private mKeterangan As String = String.Empty
    Private mHargaMin As Long = -1
    Private mHargaMax As Long = -1

    ''' <summary>
    ''' The setters are Friend, so only code in this assembly can change a loaded value.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property Keterangan() As String
        Get
            Return mKeterangan
        End Get
        Friend Set(ByVal Value As String)
            mKeterangan = Value
        End Set
    End Property

    Public Property HargaMin() As Long
        Get
            Return mHargaMin
        End Get
        Friend Set(ByVal Value As Long)
            mHargaMin = Value
        End Set
    End Property

    Public Property HargaMax() As Long
        Get
            Return mHargaMax
        End Get
        Friend Set(ByVal Value As Long)
            mHargaMax = Value
        End Set
    End Property

    '*****//HargaPencarian Business Rules //***//

    Protected Overrides Function GetIdValue() As Object
        ' CSLA compares instances by this value, so two infos with the same Id are equal, which
        ' HargaPencarianList.Contains(Item) depends on.
        Return mId
    End Function

    Public Overrides Function ToString() As String
        ' Shows the Id as text; for example, Id 7 displays as "7" when bound to a list control.
        Return CStr(mId)
    End Function

    Private Sub New()
        'nothing to do
    End Sub

    ''' <summary>
    ''' Reads only the current row, so the caller must have advanced the reader with Read, and the
    ''' row must have the Id, Keterangan, HargaMin and HargaMax columns.
    ''' </summary>
    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            mId = CLng(.Item("Id"))
            mKeterangan = .GetString("Keterangan")
            mHargaMin = CLng(.Item("HargaMin"))
            mHargaMax = CLng(.Item("HargaMax"))
        End With
    End Sub

End Class
