' A Windows Forms screen that lists the entries of one lookup table in a grid and lets the user
' add, rename or delete one. Toolbar clicks route to TampilkanData, Tambah, Simpan, Hapus and
' ResetKomponen. Double-clicking a row loads that entry into objHadap and the text box, and
' DapatEdit switches the toolbar into edit mode. Validation reports through the shared objCancel
' flag: ValidasiHadap sets it, and Tambah and Simpan read it right after calling Validasi. The
' uniqueness check reads objHadapList, which only TampilkanData fills, so the list must be loaded
' before anything is validated.
Imports System.ComponentModel
Imports Velberex.Realestate.Win.Lib

Public Class Hadap
    Dim objHadapList As HadapList
    Dim objHadap As [Lib].Hadap
    ''' <summary>
    ''' Serves only as a flag: ValidasiHadap sets Cancel to True when it refuses the text, and
    ''' ResetKomponen or a passing validation clears it.
    ''' </summary>
    Dim objCancel As New CancelEventArgs()
#Region "Tip Method"

    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        TampilkanData()
    End Sub

    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Tambah()
    End Sub

    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        Simpan()
    End Sub

    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        Hapus()
    End Sub

    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub

    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Hiding keeps the form instance and its fields, and WinForms does not raise Load again
        ' when the form is shown, so the grid is not reloaded on reopening.
        Me.Hide()
    End Sub

#End Region

#Region "Programmatic Method"

    Private Sub Hadap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TampilkanData()
        With tipHadap
            .Items.Item("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items.Item("tipTambah").Text = My.Resources.btnTambah
            .Items.Item("tipSimpan").Text = My.Resources.btnSimpan
            .Items.Item("tipHapus").Text = My.Resources.btnHapus
            .Items.Item("tipReset").Text = My.Resources.btnReset
            .Items.Item("tipTutup").Text = My.Resources.btnTutup
        End With

        lblHadap.Text = My.Resources.strHadap
        grdHadap.Columns.Item("Hadap").HeaderText = My.Resources.strHadap
        ' The Id column stays in the grid, hidden, because the double-click handler reads it to
        ' fetch the chosen entry.
        grdHadap.Columns.Item("Id").Visible = False
    End Sub

    Private Sub ResetKomponen()
        Try
            ' Returns the form to add mode: Save and Delete disabled, Add enabled, text and error
            ' icon cleared, flag reset.
            DapatEdit(False)
            txtHadap.Text = String.Empty
            errHadap.SetError(txtHadap, "")
            objCancel.Cancel = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub

    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Binding the empty list first detaches the grid from the old source. If GetHadapList
            ' throws, the grid stays empty and objHadapList keeps its previous value.
            grdHadap.DataSource = HadapList.EmptyList
            objHadapList = HadapList.GetHadapList
            bsHadap.DataSource = objHadapList
            grdHadap.DataSource = bsHadap
        Catch ex As Csla.DataPortalException
            ' The data portal wraps the exception raised by the business layer, so
            ' BusinessException is shown rather than the wrapper.
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Tambah()
        Me.Cursor = Cursors.WaitCursor
        Try
            Validasi()
            ' Continues only if ValidasiHadap accepted the text, meaning it is not empty and not
            ' already in objHadapList.
            If objCancel.Cancel = False Then
                ' A local, not the field, so the entry picked by double-click stays loaded.
                Dim objNewHadap As Object
                objNewHadap = [Lib].Hadap.NewHadap
                With objNewHadap
                    .Hadap = txtHadap.Text
                    ' Because objNewHadap is typed Object, Hadap and Save are bound at run time.
                    ' The object that Save returns is not kept.
                    .Save()
                    ResetKomponen()
                End With
                ' Reloading shows the new row and adds it to objHadapList, so typing the same name
                ' again fails the uniqueness check.
                TampilkanData()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strHadap)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Hapus()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If objCancel.Cancel = False Then
                ' Uses the entry loaded by the last double-click. When UseOnProperty returns True,
                ' nothing is deleted and errDelete is shown.
                If [Lib].Hadap.UseOnProperty(objHadap.Id) = False Then
                    Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strHadap)
                    If result = MsgBoxResult.Yes Then
                        [Lib].Hadap.DeleteHadap(objHadap.Id)
                        ResetKomponen()
                        DapatEdit(False)
                        TampilkanData()
                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strHadap)
                    Else
                        ' Answering No also leaves edit mode and clears the text box.
                        ResetKomponen()
                        DapatEdit(False)
                    End If
                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strHadap)
                End If
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Simpan()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The text is assigned before IsDirty is checked. For example, loading "A" and saving
            ' "A" unchanged takes the Else branch and saves nothing.
            objHadap.Hadap = txtHadap.Text
            If objHadap.IsDirty = True Then
                Validasi()
                If objCancel.Cancel = False Then
                    ' Save runs on a clone, so if it throws, objHadap keeps its edited state.
                    ' Save's return value then replaces objHadap.
                    Dim objHadapClone As [Lib].Hadap = objHadap.Clone
                    objHadap = objHadapClone.Save
                    ResetKomponen()
                    DapatEdit(False)
                    TampilkanData()
                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strHadap)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    objHadap = [Lib].Hadap.GetHadap(objHadap.Id)
                End If
            Else
                ' An unchanged name just leaves edit mode, with no save and no message.
                ResetKomponen()
                DapatEdit(False)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DapatEdit(ByVal objStatus As Boolean)
        ' True enables Save and Delete and disables Add; False does the reverse, so adding and
        ' editing never both appear available.
        If objStatus = True Then
            tipHadap.Items.Item("tipSimpan").Enabled = True
            tipHadap.Items.Item("tipHapus").Enabled = True
            tipHadap.Items.Item("tipTambah").Enabled = False
        Else
            tipHadap.Items.Item("tipSimpan").Enabled = False
            tipHadap.Items.Item("tipHapus").Enabled = False
            tipHadap.Items.Item("tipTambah").Enabled = True
        End If
    End Sub

#Region "Validasi"

    Private Sub Validasi()
        ValidasiHadap()
    End Sub

    Private Sub ValidasiHadap()
        ' Emptiness is checked first, and Exit Sub shows only that error even if the uniqueness
        ' check would also fail.
        If txtHadap.Text = String.Empty Then
            errHadap.SetError(txtHadap, My.Resources.errKosong)
            objCancel.Cancel = True
            Exit Sub
        ElseIf objHadapList.Contains(txtHadap.Text) Then
            errHadap.SetError(txtHadap, My.Resources.errUnik)
            objCancel.Cancel = True
            Exit Sub
        Else
            ' Passing clears both the icon and the flag, so an earlier refusal no longer blocks
            ' the caller.
            errHadap.SetError(txtHadap, "")
            objCancel.Cancel = False
        End If
    End Sub

#End Region

#End Region

#Region "Grid Method"

    Private Sub grdHadap_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdHadap.DoubleClick
        If grdHadap.Rows.Count > 0 Then
            ' The order matters: ResetKomponen calls DapatEdit(False), so DapatEdit(True) has to
            ' come after it to turn edit mode on.
            ResetKomponen()
            DapatEdit(True)
            ' A fresh copy is fetched by Id instead of editing the bound row, so a rename touches
            ' only objHadap until Simpan saves it.
            objHadap = [Lib].Hadap.GetHadap(grdHadap.SelectedRows(0).Cells.Item("Id").Value)
            txtHadap.Text = objHadap.Hadap
        End If
    End Sub

#End Region

End Class
