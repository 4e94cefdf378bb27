''' <summary>
''' Sets the window caption from the NamaProduk resource string on load, and disposes the form once
''' it has closed.
''' </summary>
Public Class FrmContainer

    Private Sub FrmContainer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub FrmContainer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = My.Resources.NamaProduk
    End Sub
End Class
