' A Windows form for keeping a list of certificate entries. It loads them into a grid through a
' binding source, adds new ones, and edits or deletes the one picked by double-clicking a row.
' Each toolstrip button routes to one method. Successful adds, saves and deletes end by clearing
' the text box, switching the buttons back to add mode and reloading the whole list. Validasi
' checks the typed text against the loaded list and leaves its verdict in the shared objCancel
' flag, which Tambah and Simpan read right after calling it.
Imports Velberex.Realestate.Win.Lib
Imports Csla
Public Class Sertifikat
    ''' <summary>
    ''' The loaded list shown in the grid. ValidasiSertifikat also checks it for duplicates, which
    ''' is why every change is followed by a reload.
    ''' </summary>
    Dim objSertifikatList As SertifikatList
    ''' <summary>
    ''' The entry opened by a grid double-click. Simpan and Hapus work on it, and the same
    ''' double-click enables their buttons.
    ''' </summary>
    Dim objSertifikat As Velberex.Realestate.Win.Lib.Sertifikat
    ''' <summary>
    ''' Shared validation flag. Validasi sets it, ResetKomponen and Hapus clear it, and Tambah and
    ''' Simpan stop while it is set.
    ''' </summary>
    Dim objCancel As New System.ComponentModel.CancelEventArgs

#Region " Events of toolstrip "
    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        Call TampilkanData()
    End Sub
    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Call Tambah()
    End Sub
    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        Call Simpan()
    End Sub
    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        Call Hapus()
    End Sub
    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        Call ResetKomponen()
    End Sub
    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Hides instead of closing, so the form instance and its loaded data stay alive for the
        ' next Show.
        Me.Hide()
    End Sub

#End Region

    Private Sub Sertifikat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the data first, so the grid columns bound from the list exist before they are
        ' renamed and hidden below.
        TampilkanData()
        With Me.tipSertifikat
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With
        lblSertifikat.Text = My.Resources.strSertifikat
        ' A list that failed to load leaves the grid without columns.
        If grdSertifikat.Columns.Count = 0 Then Exit Sub
        grdSertifikat.Columns("Sertifikat").HeaderText = My.Resources.strSertifikat
        ' The key column stays in the grid, hidden, because the double-click handler reads the Id
        ' cell of the selected row.
        grdSertifikat.Columns("Id").Visible = False
    End Sub

#Region " Method once call "

    ''' <summary>
    ''' Returns the form to add mode: Simpan and Hapus disabled, text empty, error icon cleared and
    ''' validation flag lowered, so the next Tambah starts clean.
    ''' </summary>
    Private Sub ResetKomponen()
        Try
            Call DapatEdit(False)
            Me.txtSertifikat.Text = String.Empty
            Me.errSertifikat.SetError(txtSertifikat, "")
            objCancel.Cancel = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub
    ''' <summary>
    ''' Fetches a fresh list on every call and rebinds it. If the fetch fails, the previous list and
    ''' binding stay in place and only a message is shown.
    ''' </summary>
    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor
        Try
            objSertifikatList = SertifikatList.GetSertifikatList
            ' The old position may lie past the end of the new list.
            bsSertifikat.Position = 0
            bsSertifikat.DataSource = objSertifikatList
            grdSertifikat.DataSource = bsSertifikat
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region " Method of toolstrip "
#Region " Method Tambah "
    Private Sub Tambah()
        Me.Cursor = Cursors.WaitCursor
        Dim objNewSertifikat As Object
        Try
            ' Checks the typed text against the currently loaded list. On refusal the error icon
            ' stays and nothing is saved.
            Call Validasi()
            If objCancel.Cancel Then
                Exit Sub
            Else
                ' A new object is filled from the text box and saved directly. The grid is then
                ' reloaded, so both the new row and later duplicate checks include it.
                objNewSertifikat = Velberex.Realestate.Win.Lib.Sertifikat.NewSertifikat
                With objNewSertifikat
                    .Sertifikat = Me.txtSertifikat.Text
                    .Save()
                End With
                Call ResetKomponen()
                objNewSertifikat = Nothing
                Call TampilkanData()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strSertifikat)
            End If
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Method Hapus "
    Private Sub Hapus()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If objCancel.Cancel Then
                Exit Sub
            Else
                ' Deletion is offered only when the entry is not used on any property. Otherwise
                ' errDelete is shown and the entry stays open with its buttons enabled.
                If Velberex.Realestate.Win.Lib.Sertifikat.UseOnProperty(objSertifikat.Id) = False Then
                    Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strSertifikat)
                    If result = MsgBoxResult.Yes Then
                        Velberex.Realestate.Win.Lib.Sertifikat.DeleteSertifikat(objSertifikat.Id)
                        Call ResetKomponen()
                        Call DapatEdit(False)
                        Call TampilkanData()
                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strSertifikat)
                    Else
                        ' Answering No abandons the edit: the text box is cleared and the form
                        ' returns to add mode.
                        Call ResetKomponen()
                        Call DapatEdit(False)
                    End If
                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strSertifikat)
                End If
            End If
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Method Simpan "
    Private Sub Simpan()
        Me.Cursor = Cursors.WaitCursor
        Try
            With objSertifikat
                ' The text is assigned before IsDirty is read, so the dirty check covers this
                ' edit. When the object reports no change, the edit is closed without a save.
                .Sertifikat = txtSertifikat.Text
                If .IsDirty Then
                    ' Example: renaming an entry to a name already in the loaded list sets the
                    ' flag, so the error icon is shown and nothing is saved.
                    Call Validasi()
                    If objCancel.Cancel Then
                        ' Reading the entry again drops the refused name, so its own name passes
                        ' when it is typed back.
                        objSertifikat = Velberex.Realestate.Win.Lib.Sertifikat.GetSertifikat(.Id)
                        Exit Sub
                    Else
                        Dim objSertifikatClone As Velberex.Realestate.Win.Lib.Sertifikat
                        ' The clone is what gets saved. objSertifikat is replaced only by the
                        ' object Save returns, so a throwing save leaves the held entry as it was.
                        objSertifikatClone = .Clone
                        objSertifikat = objSertifikatClone.Save
                        Call ResetKomponen()
                        Call DapatEdit(False)
                        Call TampilkanData()
                        MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strSertifikat)
                    End If
                Else
                    Call ResetKomponen()
                    Call DapatEdit(False)
                End If
            End With
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#End Region

#Region " Procedure privat to others "
    ''' <summary>
    ''' True is edit mode (save and delete on, add off) and False is add mode, so Tambah is never
    ''' enabled together with Simpan or Hapus.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            Me.tipSertifikat.Items("tipSimpan").Enabled = True
            Me.tipSertifikat.Items("tipHapus").Enabled = True
            Me.tipSertifikat.Items("tipTambah").Enabled = False
        Else
            Me.tipSertifikat.Items("tipSimpan").Enabled = False
            Me.tipSertifikat.Items("tipHapus").Enabled = False
            Me.tipSertifikat.Items("tipTambah").Enabled = True
        End If
    End Sub

#End Region

#Region " Validasi "
    ''' <summary>
    ''' Single entry point for the field checks. A failing check must leave objCancel set, since
    ''' callers read only that flag.
    ''' </summary>
    Private Sub Validasi()
        Call ValidasiSertifikat()
    End Sub
    Private Sub ValidasiSertifikat()
        ' Empty text is reported as errKosong before the duplicate lookup. Only text that passes
        ' both checks clears the icon and the flag.
        If txtSertifikat.Text = String.Empty Then
            Me.errSertifikat.SetError(txtSertifikat, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf objSertifikatList.Contains(txtSertifikat.Text) = True Then
            Me.errSertifikat.SetError(txtSertifikat, My.Resources.errUnik)
            objCancel.Cancel = True
        Else
            Me.errSertifikat.SetError(txtSertifikat, "")
            objCancel.Cancel = False
        End If
    End Sub

    Private Sub grdSertifikat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSertifikat.DoubleClick
        ' A double-click on an empty grid does nothing.
        If grdSertifikat.Rows.Count > 0 Then
            ' The form is reset first, so an error icon or validation flag left from an earlier
            ' attempt does not carry into the new edit.
            Call ResetKomponen()
            Call DapatEdit(True)
            ' The entry is fetched again by the Id of the first selected row, so the edit works on
            ' its own object, not on the item bound to the grid.
            objSertifikat = Velberex.Realestate.Win.Lib.Sertifikat.GetSertifikat(grdSertifikat.SelectedRows(0).Cells("Id").Value)
            txtSertifikat.Text = objSertifikat.Sertifikat
        End If
    End Sub
#End Region


End Class
