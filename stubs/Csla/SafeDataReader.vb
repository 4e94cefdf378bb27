' Part of the CSLA .NET stand-in (see DataPortal.vb): a data reader that turns NULL into defaults.
Namespace Data
    ''' <summary>
    ''' Wraps a reader: GetString, GetInt32, GetBoolean and GetSmartDate give "", 0, False and an
    ''' empty SmartDate for NULL, and Item gives Nothing.
    ''' </summary>
    Public Class SafeDataReader
        Implements IDisposable

        Private ReadOnly mReader As IDataReader

        Public Sub New(ByVal dataReader As IDataReader)
            mReader = dataReader
        End Sub

        Public Function GetString(ByVal name As String) As String
            Return GetString(mReader.GetOrdinal(name))
        End Function

        Public Function GetString(ByVal i As Integer) As String
            If mReader.IsDBNull(i) Then Return String.Empty
            ' Any non-NULL value gives its ToString text here, and GetInt32 and GetBoolean convert
            ' the value too. CSLA's SafeDataReader calls the reader's typed getters, which throw
            ' on a column of another type.
            Return mReader.GetValue(i).ToString
        End Function

        Public Function GetInt32(ByVal name As String) As Integer
            Return GetInt32(mReader.GetOrdinal(name))
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            If mReader.IsDBNull(i) Then Return 0
            Return Convert.ToInt32(mReader.GetValue(i))
        End Function

        Public Function GetBoolean(ByVal name As String) As Boolean
            Return GetBoolean(mReader.GetOrdinal(name))
        End Function

        Public Function GetBoolean(ByVal i As Integer) As Boolean
            If mReader.IsDBNull(i) Then Return False
            Return Convert.ToBoolean(mReader.GetValue(i))
        End Function

        Public Function GetSmartDate(ByVal name As String) As SmartDate
            Dim i As Integer = mReader.GetOrdinal(name)
            If mReader.IsDBNull(i) Then Return New SmartDate
            Return New SmartDate(mReader.GetDateTime(i))
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Item(mReader.GetOrdinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                If mReader.IsDBNull(i) Then Return Nothing
                Return mReader.GetValue(i)
            End Get
        End Property

        Public Function Read() As Boolean
            Return mReader.Read
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mReader.Dispose()
        End Sub
    End Class
End Namespace
