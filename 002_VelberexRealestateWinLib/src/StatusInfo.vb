' Holds one read-only status row, a numeric id and its status text, filled from a data reader row
' by the list that loads it; the id serves as both the identity value and the string form.
Imports Csla
Imports Csla.Data

<Serializable()> _
Public Class StatusInfo
    Inherits ReadOnlyBase(Of StatusInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Stays -1 only when the private constructor is used, since the reader constructor always
    ''' overwrites it.
    ''' </summary>
    Private mId As Long = -1
    Private mStatus As String = String.Empty

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Friend Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return mStatus
        End Get
        Friend Set(ByVal value As String)
            mStatus = value
        End Set
    End Property

    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    Public Overrides Function ToString() As String
        Return CStr(mId)
    End Function

#End Region

#Region " Factory Methods "

    Private Sub New()
    End Sub

    Friend Sub New(ByVal dr As SafeDataReader)

        With dr
            ' The Id column is converted with CLng, so any numeric column type that converts to
            ' Long is accepted.
            mId = CLng(.Item("Id"))
            mStatus = .GetString("Status")

        End With

    End Sub

#End Region
End Class
