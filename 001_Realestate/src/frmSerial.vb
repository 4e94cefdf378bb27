Public Class frmSerial

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The UI culture must be set before InitializeComponent so resources load in the regional
    ''' culture.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        System.Threading.Thread.CurrentThread.CurrentUICulture = _
            System.Globalization.CultureInfo.CurrentCulture
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
