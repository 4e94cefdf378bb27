''' <summary>
''' Lets the user switch between configuration screens by clicking items on the tipKonfigurasi
''' strip. Each click handler builds a fresh screen control and makes it the single child of
''' pnlContent. Every switch disposes the screen shown before, so a screen keeps no state once the
''' user moves to another. Item captions come from the resource file when the form loads. The close
''' item only hides the form, so the last screen stays in the panel until the form itself is
''' disposed.
''' </summary>
Public Class Konfigurasi

    Private Sub tipDaerah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipDaerah.Click
        ' Removing the current screen first keeps exactly one child in the panel, so the new
        ' screen never sits behind an old one; nothing shows the old screen again, so it is
        ' disposed.
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        ' Disposing a WinForms control also takes it out of its parent's collection, so Clear here
        ' only matters when the panel holds more than one control; on an empty panel both steps do
        ' nothing.
        pnlContent.Controls.Clear()
        Dim Child As New Daerah
        pnlContent.Controls.Add(Child)

        With Child
            ' Show and BringToFront keep the new screen visible and above any other control the
            ' panel may hold.
            .Show()
            .BringToFront()
            ' Fill is set after Add, so the screen takes the whole client area of pnlContent and
            ' resizes with it.
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipTipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTipe.Click
        ' This is the same swap as the region screen: dispose the old child, clear, add a new Tipe
        ' and dock it. Every handler below repeats it, so a change to the swap must be made in
        ' each one.
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Tipe()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipTransaksi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTransaksi.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Transaksi()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipHadap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHadap.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Hadap()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipStatus.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Status()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipSertifikat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSertifikat.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Sertifikat()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipKelompok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipKelompok.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Kelompok()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipListrik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipListrik.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New Listrik()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipHargaPencarian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHargaPencarian.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim Child As New HargaPencarian()
        pnlContent.Controls.Add(Child)

        With Child
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Hiding rather than closing keeps this instance and its current screen, so showing it
        ' again returns to the screen last chosen.
        Me.Hide()
    End Sub

    Private Sub Konfigurasi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Items are looked up by their Name. A key that matches no item gives Nothing, and the
        ' Text assignment then throws, so renaming an item means changing its key here too.
        With tipKonfigurasi
            .Items("tipDaerah").Text = My.Resources.btnDaerah
            .Items("tipTipe").Text = My.Resources.btnTipe
            .Items("tipTransaksi").Text = My.Resources.btnTransaksi
            .Items("tipHadap").Text = My.Resources.btnHadap
            .Items("tipStatus").Text = My.Resources.btnStatus
            .Items("tipSertifikat").Text = My.Resources.btnSertifikat
            .Items("tipKelompok").Text = My.Resources.btnKelompok
            .Items("tipListrik").Text = My.Resources.btnListrik
            .Items("tipHargaPencarian").Text = My.Resources.strHargaPencarian
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With
    End Sub
End Class
