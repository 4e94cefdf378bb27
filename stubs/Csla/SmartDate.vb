' Part of the CSLA .NET stand-in (see DataPortal.vb): a date that may be empty.
''' <summary>An empty date has Text "" and DBValue DBNull; Text parses and formats as a short date.</summary>
<Serializable()> _
Public Structure SmartDate
    Private mDate As Date?

    Public Sub New(ByVal value As Date)
        mDate = value
    End Sub

    Public Property Text() As String
        Get
            If mDate.HasValue Then Return mDate.Value.ToShortDateString
            Return String.Empty
        End Get
        Set(ByVal value As String)
            If String.IsNullOrEmpty(value) OrElse value.Trim.Length = 0 Then
                mDate = Nothing
            Else
                mDate = Date.Parse(value)
            End If
        End Set
    End Property

    Public ReadOnly Property DBValue() As Object
        Get
            If mDate.HasValue Then Return mDate.Value
            Return DBNull.Value
        End Get
    End Property

    Public Overloads Function Equals(ByVal value As String) As Boolean
        Return Text = value
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Structure
