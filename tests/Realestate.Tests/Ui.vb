Imports System.Reflection
Imports System.Windows.Forms

''' <summary>Reaches a form's Friend controls and Private handlers, as the program's events do.</summary>
Public Module Ui
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Function Control(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType.GetProperty(name, Flags).GetValue(owner, Nothing)
    End Function

    Public Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType.GetField(name, Flags).GetValue(owner)
    End Function

    Public Function Invoke(ByVal owner As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return owner.GetType.GetMethod(name, Flags).Invoke(owner, args)
    End Function

    ''' <summary>Runs action and returns the message boxes it showed as "title: text", closing each.</summary>
    Public Function Boxes(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim tick As New Timer With {.Interval = 200}
        AddHandler tick.Tick, Sub()
                                  For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                      shown.Add(box.Text & ": " & Field(box, "msgbox_text"))
                                      box.Close()
                                  Next
                              End Sub
        tick.Start()
        action()
        tick.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' After one listed row is deleted: puts the grid's current cell on its last row, as a click there
    ''' does, lists again, checks the grid lists one row less and returns the message boxes shown.
    ''' </summary>
    Public Function RelistFromLastRow(ByVal grid As DataGridView, ByVal relist As Action) As List(Of String)
        Dim before As Integer = grid.RowCount
        grid.CurrentCell = grid.Rows(before - 1).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Dim shown As List(Of String) = Boxes(relist)
        Assert.Equal(before - 1, grid.RowCount)
        Return shown
    End Function
End Module
