' Works out which database the application uses and builds its connection strings. CheckDatabase
' reads mode and data values from the command line and tests them by opening and closing a
' connection. If anything fails, it shows a message and ends the process. The shared helpers each
' build a fresh Database, so every call re-parses the command line and repeats the test
' connection; nothing is cached between calls.
Option Explicit On
Imports System.Threading
Imports System.Globalization
Imports System.Windows.Forms


Public Class Database
    ''' <summary>
    ''' Filled only when both mode and data arguments are present; otherwise Data stays Nothing and
    ''' Mode keeps the enum's default value.
    ''' </summary>
    Public Data As String
    Public Mode As DatabaseMode
    Public Shared Function connAccess(ByVal data) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & data & ";Persist Security Info=True;Jet OLEDB:Database Password=<db-password>"
    End Function
    Public Shared Function connSqlServer(ByVal data As String) As String
        ' Here data names the server, while the catalog and login are fixed.
        Return "Data Source=" & data & ";Initial Catalog=Realestate6.0;User ID=realestate6.0;Password=<db-password>"
    End Function
    Public Shared Function getMode() As DatabaseMode
        Dim DB As New Database
        DB.CheckDatabase()
        Return DB.Mode
    End Function
    Public Shared Function getData() As String
        Dim DB As New Database
        DB.CheckDatabase()
        Return DB.Data
    End Function
    Public Shared Function connRealEstate6() As String
        Dim DB As New Database
        DB.CheckDatabase()
        If DB.Mode = DatabaseMode.access Then
            Return connAccess(getData)
        ElseIf DB.Mode = DatabaseMode.sqlserver Then
            ' getData builds yet another Database, so this path runs CheckDatabase twice.
            Return connSqlServer(getData)
        Else
            ' Fallback for any other mode: an Access file in the db folder beside the application.
            Return connAccess(My.Application.Info.DirectoryPath & "\db\realestate6.0.mdb")
        End If
    End Function

    Public Sub CheckDatabase()
        Try
            Dim cmd As String
            Dim part As String = String.Empty
            Dim item As String = String.Empty
            Dim mode As String = String.Empty
            Dim data As String = String.Empty
            Dim delimiter As String = " "

            cmd = Command()
            ' Arguments are split on single spaces, so a data value containing a space is cut at
            ' the first one.
            Dim DelimStr As String() = cmd.Split(delimiter.ToCharArray)
            For Each part In DelimStr
                item = part.ToLower
                If item.Contains("mode") Then
                    ' Substring(5) drops the first five characters, so "mode=2" gives "2" and
                    ' "data=server1" gives "server1". The token was lowercased first, so the data
                    ' value also arrives lowercased.
                    mode = item.Substring(5, item.Length - 5)
                End If

                If item.Contains("data") Then
                    data = item.Substring(5, item.Length - 5)
                End If
            Next

            If mode <> String.Empty And data <> String.Empty Then
                Me.Data = data
                ' CType converts the text as a number, so mode must hold the enum's numeric value;
                ' any other text throws and lands in the Catch.
                Me.Mode = CType(mode, DatabaseMode)
            End If

            Select Case Me.Mode
                Case DatabaseMode.access
                    ' Opening and closing proves the settings work; a failure throws into the
                    ' Catch below.
                    Dim cnn As New OleDb.OleDbConnection
                    cnn.ConnectionString = connAccess(Me.Data)
                    cnn.Open()
                    cnn.Close()
                Case DatabaseMode.sqlserver
                    Dim cnn As New SqlClient.SqlConnection
                    cnn.ConnectionString = connSqlServer(Me.Data)
                    cnn.Open()
                    cnn.Close()
                Case Else
                    Dim cnn As New OleDb.OleDbConnection
                    cnn.ConnectionString = connAccess(My.Application.Info.DirectoryPath & "\db\realestate6.0.mdb")
                    cnn.Open()
                    cnn.Close()
            End Select
        Catch ex As Exception
            ' Any failure, from parsing or from the test connection, shows the resource message
            ' and then ends the whole process with exit code 0.
            MsgBox(My.Resources.errDatabase, vbExclamation, My.Resources.NamaProduk)
            ' Under Mono Application.Exit left the login dialog waiting with no window.
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the UI culture from the current culture, so resource lookups such as the error message
    ''' follow the user's regional settings.
    ''' </summary>
    Public Sub New()
        'the culture
        Thread.CurrentThread.CurrentUICulture = CultureInfo.CurrentCulture
    End Sub
End Class
