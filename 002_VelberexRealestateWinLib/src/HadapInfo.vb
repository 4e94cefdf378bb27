' Holds one read-only row of MST_TBL_Hadap, built directly from a data reader by HadapList as it
' fills itself.
Imports Csla
Imports Csla.Data
<Serializable()> _
Public Class HadapInfo
    Inherits ReadOnlyBase(Of HadapInfo)

#Region "Business Methods "
    'private fields
    Private mId As Int64 = -1
    Private mHadap As String = String.Empty

    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Int64)
            mId = Value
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

    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' Returns the key as text, e.g. Id 3 gives "3", and leaves out the Hadap text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return CStr(mId)
    End Function
#End Region

#Region "Constructor "
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Reads the reader's current row, so the caller must already have called Read. A NULL Hadap
    ''' becomes empty text through GetString.
    ''' </summary>
    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            mId = CLng(.Item("Id"))
            mHadap = .GetString("Hadap")
        End With
    End Sub
#End Region

End Class
