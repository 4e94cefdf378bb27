Imports System.Reflection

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
End Module
