' A plain stand-in for Excel's interop assembly (Microsoft.Office.Interop.Excel), so the program
' builds and runs where Excel is not installed. It only keeps the cell values it is given; making
' the application visible writes each sheet to <temp folder>/<sheet name>.csv and prints the path.
' Only the members the program's export code touches are provided.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Public Class Application
    Private ReadOnly _workbooks As New Workbooks()
    Private _visible As Boolean

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return _workbooks
        End Get
    End Property

    ' Showing the application stands in for opening Excel: every sheet is dumped to a CSV file.
    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            _visible = value
            If value Then
                For Each book In _workbooks.Items
                    For Each sheet In book.Worksheets.Items
                        Console.WriteLine(sheet.WriteCsv())
                    Next
                Next
            End If
        End Set
    End Property
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Friend ReadOnly Items As New List(Of Workbook)()

    Public Function Add() As Workbook
        Dim book As New Workbook()
        Items.Add(book)
        Return book
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Worksheets As New Sheets()
End Class

Public Class Sheets
    Friend ReadOnly Items As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}

    ' 1-based, returned As Object as the real collection does (callers DirectCast it).
    Public Function Item(index As Integer) As Object
        Return Items(index - 1)
    End Function
End Class

Public Class Worksheet
    Private ReadOnly _cells As New Dictionary(Of Tuple(Of Integer, Integer), Range)()

    Public Property Name As String

    Public ReadOnly Property Cells(row As Integer, column As Integer) As Range
        Get
            Dim key = Tuple.Create(row, column)
            If Not _cells.ContainsKey(key) Then _cells(key) = New Range()
            Return _cells(key)
        End Get
    End Property

    ' All columns at once; only AutoFit is used on it, which has nothing to do here.
    Public ReadOnly Property Columns As New Range()

    Friend Function WriteCsv() As String
        Dim path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Name & ".csv")
        Dim maxRow = If(_cells.Count = 0, 0, _cells.Keys.Max(Function(k) k.Item1))
        Dim maxCol = If(_cells.Count = 0, 0, _cells.Keys.Max(Function(k) k.Item2))
        Dim sb As New StringBuilder()
        For r = 1 To maxRow
            Dim fields As New List(Of String)()
            For c = 1 To maxCol
                Dim cell As Range = Nothing
                fields.Add(If(_cells.TryGetValue(Tuple.Create(r, c), cell), Quote(cell.Value), ""))
            Next
            sb.AppendLine(String.Join(",", fields))
        Next
        File.WriteAllText(path, sb.ToString())
        Return path
    End Function

    Private Shared Function Quote(value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
        Dim s = If(TypeOf value Is Date, CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture),
                   Convert.ToString(value, CultureInfo.InvariantCulture))
        If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return s
        Return """" & s.Replace("""", """""") & """"
    End Function
End Class

Public Class Range
    Public Property Value As Object
    Public ReadOnly Property Font As New Font()

    Public Function AutoFit() As Object
        Return True
    End Function
End Class

Public Class Font
    Public Property Size As Object
End Class
