Imports System.ComponentModel
Imports Velberex.Realestate.Win.Lib
Imports Csla
''' <summary>
''' Windows form for maintaining user records: it lists users in a grid, loads one into the text
''' boxes on double-click, and adds, updates or deletes records through the library's User object.
''' Validation routines and failed saves share one flag, objCancel. The add and save handlers run
''' ValidasiData then ValidasiPassword2, go ahead only while the flag is clear, and stop after the
''' save if it became set. Id holds the key of the row last double-clicked, and save and delete act
''' on it. DapatEdit switches between add mode and edit mode, and the password checks read that mode
''' from the enabled state of the save button.
''' </summary>
Public Class [User]
    Private objKelompokUserList As KelompokUserList
    Private objUserList As UserList
    ''' <summary>
    ''' Shared cancel flag, with only its Cancel property in use: ValidasiData clears it, each
    ''' failed check sets it, and TambahData or SimpanData set it when their save throws.
    ''' </summary>
    Private objCancel As New CancelEventArgs
    ''' <summary>
    ''' Key of the record opened by grid double-click; ResetKomponen leaves it unchanged, so
    ''' SimpanData and HapusData still target that record afterwards.
    ''' </summary>
    Private Id As Long
    Private objUser As Velberex.Realestate.Win.Lib.User

#Region "Display Data"

    ''' <summary>
    ''' ValueMember "id" makes SelectedValue return the group key, which TambahData and SimpanData
    ''' convert with CLng and the double-click handler assigns back.
    ''' </summary>
    Private Sub DisplayKelompokUser()
        Try
            objKelompokUserList = KelompokUserList.GetKelompokUserList
            bsKelompokUser.DataSource = objKelompokUserList
            cboKelompokUser.ValueMember = "id"
            cboKelompokUser.DisplayMember = "KelompokUser"
            cboKelompokUser.DataSource = bsKelompokUser
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method DisplayKelompokUser")
        End Try
    End Sub

    ''' <summary>
    ''' Calls ResetKomponen first, so every refresh also clears the inputs and returns the form to
    ''' add mode before the list is fetched again and rebound.
    ''' </summary>
    Private Sub DisplayUser()
        Try
            ResetKomponen()
            objUserList = UserList.GetUserList
            ' The old position may lie past the end of the new list.
            bsUser.Position = 0
            bsUser.DataSource = objUserList
            Me.grdUser.DataSource = bsUser
            With grdUser
                .Columns("Nama").HeaderText = My.Resources.strNama
                .Columns("Pengguna").HeaderText = My.Resources.strUsername
                .Columns("KelompokUser").HeaderText = My.Resources.strKelompok
                ' The hidden Id column is still read by grdUser_DoubleClick through Cells("id").
                .Columns("Katakunci").Visible = False
                .Columns("Id").Visible = False
            End With
            With grdUser
                ' Fixes the visible order as name, username, group, whatever order the list's
                ' properties come in.
                .Columns("Nama").DisplayIndex = 0
                .Columns("Pengguna").DisplayIndex = 1
                .Columns("KelompokUser").DisplayIndex = 2
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method DisplayUser")
        End Try
    End Sub

    Private Sub User_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayKelompokUser()
        DisplayUser()
        With tipUser
            .Items.Item("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items.Item("tipTambah").Text = My.Resources.btnTambah
            .Items.Item("tipSimpan").Text = My.Resources.btnSimpan
            .Items.Item("tipHapus").Text = My.Resources.btnHapus
            .Items.Item("tipReset").Text = My.Resources.btnReset
            .Items.Item("tipTutup").Text = My.Resources.btnTutup
        End With
        lblNama.Text = My.Resources.strNama
        lblUsername.Text = My.Resources.strUsername
        lblPassword.Text = My.Resources.strPassword
        ' The second password label reuses the same resource text with "2" appended.
        lblPassword2.Text = My.Resources.strPassword & "2"
        lblKelompokUser.Text = My.Resources.strKelompok
    End Sub

#End Region

#Region "Aksi"

    Private Sub ResetKomponen()
        txtNama.Text = ""
        txtUsername.Text = ""
        txtPassword.Text = ""
        txtPassword2.Text = ""
        ' An empty combo text makes ValidasiKelompokUser report the group as missing until the
        ' user picks one.
        cboKelompokUser.Text = ""
        DapatEdit(False)
        objCancel.Cancel = False
        errUser.Clear()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes the record keyed by Id, then refreshes the grid, which also
    ''' clears the inputs and returns to add mode.
    ''' </summary>
    Private Sub HapusData()
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If objCancel.Cancel = False Then
                Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strUser)
                If result = MsgBoxResult.Yes Then
                    Velberex.Realestate.Win.Lib.User.DeleteUser(Id)
                    ResetKomponen()
                    DisplayUser()
                    DapatEdit(False)
                    MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strUser)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method HapusData")
        End Try
    End Sub

    ''' <summary>
    ''' True is edit mode: save and delete on, add off; False is the reverse. ValidasiPassword and
    ''' ValidasiPassword2 read tipSimpan.Enabled, so this mode also decides whether empty password
    ''' boxes are accepted.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            tipUser.Items.Item("tipSimpan").Enabled = True
            tipUser.Items.Item("tipHapus").Enabled = True
            tipUser.Items.Item("tipTambah").Enabled = False
        Else
            tipUser.Items.Item("tipSimpan").Enabled = False
            tipUser.Items.Item("tipHapus").Enabled = False
            tipUser.Items.Item("tipTambah").Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a new user from the inputs and saves it; on an exception the message is shown and the
    ''' flag stays set for tipTambah_Click.
    ''' </summary>
    Private Sub TambahData()
        Try
            objUser = Velberex.Realestate.Win.Lib.User.NewUser
            With objUser
                .Nama = txtNama.Text
                .Pengguna = txtUsername.Text
                .Katakunci = txtPassword.Text
                .IdKelompokUser = CLng(cboKelompokUser.SelectedValue)
                .Save()
            End With
            MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strUser)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TambahData")
            ' The caller then keeps the form, so the entered data is not lost.
            objCancel.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the stored record by Id, applies the inputs, then saves a clone with CSLA's
    ''' Save(True), which forces an update. If the save fails, objUser still holds the loaded object
    ''' and not a half-saved one.
    ''' </summary>
    Private Sub SimpanData()
        Try
            Dim objUserClone As Velberex.Realestate.Win.Lib.User = Velberex.Realestate.Win.Lib.User.NewUser
            objUser = Velberex.Realestate.Win.Lib.User.GetUser(Id)
            With objUser
                .Nama = txtNama.Text
                .Pengguna = txtUsername.Text
                ' Both password boxes left empty keep the stored password.
                If txtPassword.Text <> String.Empty Then .Katakunci = txtPassword.Text
                .IdKelompokUser = CLng(cboKelompokUser.SelectedValue)
                objUserClone = .Clone
                objUser = objUserClone.Save(True)
            End With
            MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strUser)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method SimpanData")
            objCancel.Cancel = True
        End Try
    End Sub

    Private Sub TampilkanData()
        Try
            DisplayUser()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        End Try
    End Sub

#End Region

#Region "Menu Events"

    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        DisplayUser()
    End Sub

    ''' <summary>
    ''' ValidasiData must run first because it clears the flag; ValidasiPassword2 only adds to it. A
    ''' flag set by TambahData ends the handler before the reset, so the entries stay on screen.
    ''' </summary>
    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        ValidasiData()
        ValidasiPassword2()
        If objCancel.Cancel = False Then
            TambahData()
            If objCancel.Cancel Then Exit Sub
            DapatEdit(False)
            ResetKomponen()
            TampilkanData()
        End If
    End Sub

    ''' <summary>
    ''' In edit mode, two empty password boxes pass both checks, so SimpanData keeps the stored
    ''' password.
    ''' </summary>
    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        ValidasiData()
        ValidasiPassword2()
        If objCancel.Cancel = False Then
            SimpanData()
            If objCancel.Cancel Then Exit Sub
            DapatEdit(False)
            ResetKomponen()
            TampilkanData()
        End If
    End Sub

    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        HapusData()
    End Sub

    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub

    ''' <summary>
    ''' Hide keeps this form instance and its fields alive for the next time it is shown.
    ''' </summary>
    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        Me.Hide()
    End Sub

#End Region

#Region "Validasi"

    ''' <summary>
    ''' Every check runs even after one fails, so all invalid fields get an error mark in the same
    ''' pass.
    ''' </summary>
    Private Sub ValidasiData()
        objCancel.Cancel = False
        ValidasiNama()
        ValidasiUsername()
        ValidasiPassword()
        ValidasiKelompokUser()
    End Sub

    Private Sub ValidasiNama()
        If txtNama.Text = String.Empty Then
            errUser.SetError(txtNama, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errUser.SetError(txtNama, "")
        End If
    End Sub

    Private Sub ValidasiUsername()
        If txtUsername.Text = String.Empty Then
            errUser.SetError(txtUsername, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errUser.SetError(txtUsername, "")
        End If
    End Sub

    Private Sub ValidasiPassword()
        ' The & joins both boxes before the comparison, so the first branch needs both empty and
        ' edit mode. Example: add mode with both empty gives errKosong; "abc1234" (7 chars)
        ' passes; "abc123" (6) gives errPassword.
        If txtPassword.Text & txtPassword2.Text = String.Empty And tipUser.Items.Item("tipSimpan").Enabled Then
            ' A user opened for editing keeps the stored password while both boxes stay empty.
            errUser.SetError(txtPassword, "")
        ElseIf txtPassword.Text = String.Empty Then
            errUser.SetError(txtPassword, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf txtPassword.Text.Length < 7 Then
            errUser.SetError(txtPassword, My.Resources.errPassword)
            objCancel.Cancel = True
        Else
            errUser.SetError(txtPassword, "")
        End If
    End Sub

    Private Sub ValidasiPassword2()
        ' Checks run in order: empty, over 50, under 7, mismatch. Example: "secret12" against
        ' "secret13" passes the length checks and gets errPasswordNotEqual. The equality check
        ' also holds the first box to the 50-character limit.
        If txtPassword.Text & txtPassword2.Text = String.Empty And tipUser.Items.Item("tipSimpan").Enabled Then
            errUser.SetError(txtPassword2, "")
        ElseIf txtPassword2.Text = String.Empty Then
            errUser.SetError(txtPassword2, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf txtPassword2.Text.Length > 50 Then
            errUser.SetError(txtPassword2, My.Resources.errPassword)
            objCancel.Cancel = True
        ElseIf txtPassword2.Text.Length < 7 Then
            errUser.SetError(txtPassword2, My.Resources.errPassword)
            objCancel.Cancel = True
        ElseIf txtPassword.Text <> txtPassword2.Text Then
            errUser.SetError(txtPassword2, My.Resources.errPasswordNotEqual)
            objCancel.Cancel = True
        Else
            errUser.SetError(txtPassword2, "")
        End If
    End Sub

    Private Sub ValidasiKelompokUser()
        ' Only the combo text is tested; the key saved comes from SelectedValue.
        If cboKelompokUser.Text = String.Empty Then
            errUser.SetError(cboKelompokUser, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errUser.SetError(cboKelompokUser, "")
        End If
    End Sub

#End Region

#Region "Grid Events"

    Private Sub grdUser_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdUser.DoubleClick
        If grdUser.Rows.Count > 0 Then
            ' ResetKomponen runs before DapatEdit(True) because it calls DapatEdit(False) itself.
            ' The password boxes stay empty, so an unchanged edit keeps the stored password.
            ResetKomponen()
            DapatEdit(True)
            Id = CLng(grdUser.SelectedRows(0).Cells("id").Value)
            objUser = Velberex.Realestate.Win.Lib.User.GetUser(Id)
            With objUser
                txtNama.Text = .Nama
                txtUsername.Text = .Pengguna
                ' Setting SelectedValue to the group key selects the matching combo item through
                ' the "id" ValueMember.
                cboKelompokUser.SelectedValue = .IdKelompokUser
            End With
        End If
    End Sub

#End Region

End Class
