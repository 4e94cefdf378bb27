' A Windows Forms editor for contact records that loads the group list into a combo box and all
' contacts into a grid, and lets the user add, edit and delete contacts from toolbar buttons.
' Double-clicking a grid row loads one contact into the text boxes and the shared objKontak field,
' then switches the toolbar into edit mode, where save and delete act on that object. Add and save
' first run every field check; each check marks its control on the error provider and sets the
' shared objCancel flag on failure, and the action runs only if the flag stays false. After each
' successful change the inputs are cleared, the grid is reloaded and the toolbar returns to add
' mode.
Imports Velberex.Realestate.Win.Lib
Public Class Kontak

    Private objKelompokList As KelompokList
    Private objKontakList As KontakList
    ''' <summary>
    ''' Record currently being worked on: double-clicking a row loads it, TambahData replaces it
    ''' with a new one, and Simpan replaces it with the object that Save returns.
    ''' </summary>
    Private objKontak As [Lib].Kontak
    ''' <summary>
    ''' Used only as a shared Boolean flag: Validasi resets it to False and any failing field check
    ''' sets it to True.
    ''' </summary>
    Private objCancel As New System.ComponentModel.CancelEventArgs

    Private Sub Kontak_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The group combo box is filled before the grid, so it has items before anything is shown.
        DisplayKelompok()
        TampilkanData()
        With tipKontak
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With
        lblNama.Text = My.Resources.strNama
        lblAlamat.Text = My.Resources.strAlamat
        lblKota.Text = My.Resources.strKota
        lblKodePos.Text = My.Resources.strKodePos
        lblTelepon.Text = My.Resources.strTelepon
        lblHandphone.Text = My.Resources.strHandphone
        lblEmail.Text = My.Resources.strEmail
        lblKelompok.Text = My.Resources.strKelompok
        lblDeskripsi.Text = My.Resources.strDeskripsi
    End Sub

    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        TampilkanData()
    End Sub

    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        ' Validasi must run right before the flag is read, because the flag keeps its value from
        ' earlier calls.
        Validasi()
        If objCancel.Cancel = False Then
            TambahData()
        End If
    End Sub

    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click

        Validasi()
        If objCancel.Cancel = False Then
            Simpan()
        End If

    End Sub

    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        HapusData()
    End Sub

    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub

    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Hides the form instead of closing it, so the instance and its loaded lists stay in
        ' memory and it can be shown again.
        Me.Hide()
    End Sub

    Private Sub TambahData()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A fresh object is built from the inputs on each add, so the record loaded for
            ' editing is never reused here.
            objKontak = [Lib].Kontak.NewKontak
            With objKontak
                .Nama = txtNama.Text
                .Alamat = txtAlamat.Text
                .Kota = txtKota.Text
                .KodePos = txtKodePos.Text
                .Telepon = txtTelepon.Text
                .Handphone = txtHandphone.Text
                .Email = txtEmail.Text
                ' SelectedValue yields the group's id because DisplayKelompok sets ValueMember to
                ' "id".
                .IdKelompok = cboKelompok.SelectedValue
                .Deskripsi = txtDeskripsi.Text
                .Save()
            End With
            ResetKomponen()
            ' Reloading after the save makes the new row appear in the grid.
            TampilkanData()
            MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strKontak)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TambahData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Simpan()
        Me.Cursor = Cursors.WaitCursor
        Try
            With objKontak
                .Nama = txtNama.Text
                .Alamat = txtAlamat.Text
                .Kota = txtKota.Text
                .KodePos = txtKodePos.Text
                .Telepon = txtTelepon.Text
                .Handphone = txtHandphone.Text
                .Email = txtEmail.Text
                .IdKelompok = cboKelompok.SelectedValue
                .Deskripsi = txtDeskripsi.Text
            End With
            ' A clone is saved and objKontak is replaced only when Save returns, so if Save
            ' throws, the catch shows the message and the edited object stays in objKontak.
            Dim objKontakClone As [Lib].Kontak = objKontak.Clone
            objKontak = objKontakClone.Save(True)
            ResetKomponen()
            TampilkanData()
            DapatEdit(False)
            MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strKontak)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ResetKomponen()
        With Me
            .txtNama.Text = ""
            .txtAlamat.Text = ""
            .txtKota.Text = ""
            .txtKodePos.Text = ""
            .txtTelepon.Text = ""
            .txtHandphone.Text = ""
            .txtEmail.Text = ""
            .txtDeskripsi.Text = ""
        End With
        ' Also clears the validation flag and every error marker, and puts the toolbar back into
        ' add mode, so it serves as the common "finished" step after add, save and delete.
        objCancel.Cancel = False
        errKontak.Clear()
        DapatEdit(False)
    End Sub

    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor
        Try
            objKontakList = KontakList.GetKontakList
            ' The old position may lie past the end of the new list.
            bsKontak.Position = 0
            ' The grid is bound through the binding source, so the columns it generates follow the
            ' list item's properties by name.
            bsKontak.DataSource = objKontakList
            grdKontak.DataSource = bsKontak
            With Me.grdKontak
                With .Columns
                    .Item("Nama").HeaderText = My.Resources.strNama
                    .Item("Alamat").HeaderText = My.Resources.strAlamat
                    .Item("Kota").HeaderText = My.Resources.strKota
                    .Item("KodePos").HeaderText = My.Resources.strKodePos
                    .Item("Telepon").HeaderText = My.Resources.strTelepon
                    .Item("Handphone").HeaderText = My.Resources.strHandphone
                    .Item("Email").HeaderText = My.Resources.strEmail
                    .Item("Kelompok").HeaderText = My.Resources.strKelompok
                    .Item("Deskripsi").HeaderText = My.Resources.strDeskripsi
                    ' The key columns are hidden, leaving only the readable fields visible.
                    .Item("Id").Visible = False
                    .Item("IdKelompok").Visible = False
                End With
            End With
            With Me.grdKontak.Columns
                ' DisplayIndex sets the on-screen column order regardless of the order in which
                ' the columns were generated.
                .Item("Nama").DisplayIndex = 0
                .Item("Alamat").DisplayIndex = 1
                .Item("Kota").DisplayIndex = 2
                .Item("KodePos").DisplayIndex = 3
                .Item("Telepon").DisplayIndex = 4
                .Item("Handphone").DisplayIndex = 5
                .Item("Email").DisplayIndex = 6
                .Item("Kelompok").DisplayIndex = 7
                .Item("Deskripsi").DisplayIndex = 9
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' True enables save and delete and disables add and refresh; False does the reverse. Reset and
    ''' close are never touched, so they stay available in both modes.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        With Me.tipKontak
            If objStatus = True Then
                .Items("tipSimpan").Enabled = True
                .Items("tipHapus").Enabled = True
                .Items("tipTambah").Enabled = False
                .Items("tipTampilkanData").Enabled = False
            Else
                .Items("tipSimpan").Enabled = False
                .Items("tipHapus").Enabled = False
                .Items("tipTambah").Enabled = True
                .Items("tipTampilkanData").Enabled = True
            End If
        End With
    End Sub

    Private Sub HapusData()
        Try
            ' A contact that UseOnProperty reports as in use is refused with the errDelete
            ' message, and the confirmation question is never asked.
            If [Lib].Kontak.UseOnProperty(objKontak.Id) = False Then
                Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strKontak)
                If result = MsgBoxResult.Yes Then
                    ' Deletes by id, then clears the inputs and reloads the grid so the removed
                    ' row disappears.
                    [Lib].Kontak.DeleteKontak(objKontak.Id)
                    ResetKomponen()
                    TampilkanData()
                    DapatEdit(False)
                    MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strKontak)
                End If
            Else
                MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strKontak)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method HapusData")
        End Try
    End Sub

    Private Sub DisplayKelompok()
        objKelompokList = KelompokList.GetKelompokList
        bsKelompok.DataSource = objKelompokList
        cboKelompok.DataSource = bsKelompok
        ' ValueMember makes SelectedValue return the id, while DisplayMember shows the group name
        ' in the list.
        cboKelompok.ValueMember = "id"
        cboKelompok.DisplayMember = "kelompok"
        ' Preselects the first group so a new contact has a group even if the user never opens the
        ' combo box.
        cboKelompok.SelectedIndex = 0
    End Sub

    Private Sub Validasi()
        ' Clearing the flag first means an earlier failure cannot block this attempt. All checks
        ' run without stopping early, so with an empty name and a bad email both controls get
        ' their markers at once.
        objCancel.Cancel = False
        ValidasiNama()
        ValidasiAlamat()
        ValidasiKota()
        ValidasiKodePos()
        ValidasiTelepon()
        ValidasiHandphone()
        ValidasiEmail()
        ValidasiDeskripsi()
        ValidasiKelompok()
    End Sub

    Private Sub ValidasiNama()
        If txtNama.Text = "" Then
            errKontak.SetError(txtNama, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            ' Setting an empty message removes any marker left by an earlier failed check.
            errKontak.SetError(txtNama, "")
        End If
    End Sub

    Private Sub ValidasiAlamat()
        If txtAlamat.Text = "" Then
            errKontak.SetError(txtAlamat, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtAlamat, "")
        End If
    End Sub

    Private Sub ValidasiKota()
        If txtKota.Text = "" Then
            errKontak.SetError(txtKota, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtKota, "")
        End If
    End Sub

    Private Sub ValidasiKodePos()
        ' The empty case is tested first so that it gets errKosong rather than errNumber.
        If txtKodePos.Text = "" Then
            errKontak.SetError(txtKodePos, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf IsNumeric(txtKodePos.Text) = False Then
            errKontak.SetError(txtKodePos, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtKodePos, "")
        End If
    End Sub

    Private Sub ValidasiTelepon()
        If txtTelepon.Text = "" Then
            errKontak.SetError(txtTelepon, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtTelepon, "")
        End If
    End Sub

    Private Sub ValidasiHandphone()
        If txtHandphone.Text = "" Then
            errKontak.SetError(txtHandphone, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtHandphone, "")
        End If
    End Sub

    Private Sub ValidasiEmail()
        If txtEmail.Text = "" Then
            errKontak.SetError(txtEmail, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf txtEmail.Text.Contains("@") = False Then
            errKontak.SetError(txtEmail, My.Resources.errEmail)
            objCancel.Cancel = True
        ElseIf txtEmail.Text.Contains(".") = False Then
            errKontak.SetError(txtEmail, My.Resources.errEmail)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtEmail, "")
        End If
    End Sub

    Private Sub ValidasiKelompok()
        ' Tests the text shown in the combo box, not SelectedValue.
        If cboKelompok.Text = "" Then
            errKontak.SetError(cboKelompok, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errKontak.SetError(cboKelompok, "")
        End If
    End Sub

    Private Sub ValidasiDeskripsi()
        If txtDeskripsi.Text = "" Then
            errKontak.SetError(txtDeskripsi, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errKontak.SetError(txtDeskripsi, "")
        End If
    End Sub

    Private Sub grdKontak_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdKontak.DoubleClick
        ' The guard stops the handler from reading a selected row when the grid is empty.
        If grdKontak.Rows.Count > 0 Then
            ' Resetting first clears the markers and flag left over from a previous record.
            ResetKomponen()
            ' The record is fetched again by the id of the first selected row, so the form edits
            ' the stored values rather than the grid's copy.
            objKontak = [Lib].Kontak.GetKontak( _
                grdKontak.SelectedRows(0).Cells("id").Value)
            With objKontak
                txtNama.Text = .Nama
                txtAlamat.Text = .Alamat
                txtKota.Text = .Kota
                txtKodePos.Text = .KodePos
                txtTelepon.Text = .Telepon
                txtHandphone.Text = .Handphone
                txtEmail.Text = .Email
                cboKelompok.SelectedValue = .IdKelompok
                txtDeskripsi.Text = .Deskripsi
            End With
            ' Edit mode enables save and delete for the loaded record and disables add and refresh
            ' until the record is reset, saved or deleted.
            DapatEdit(True)
        End If
    End Sub
End Class
