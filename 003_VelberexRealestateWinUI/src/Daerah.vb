' Maintains the list of Daerah entries. The grid shows the list fetched through the Lib business
' objects, a double-click loads one entry into the text box for editing, and the toolbar adds,
' saves, deletes or clears. DapatEdit switches between add mode, where Tambah is enabled, and edit
' mode, where Simpan and Hapus act on the entry held in objDaerah. Tambah and Simpan run Validasi
' first, which checks the typed name against the list last loaded and reports through objCancel
' and the error provider. Each successful change reloads the grid.
Imports Velberex.Realestate.Win.Lib
Public Class Daerah

    ' Deklarasi objek-objek entity
    Private objDaerahList As DaerahList
    ''' <summary>
    ''' Entry loaded by the grid double-click. Simpan and Hapus work on it, and Simpan replaces it
    ''' with the object its save returns.
    ''' </summary>
    Private objDaerah As [Lib].Daerah
    ''' <summary>
    ''' Used only as a flag: ValidasiDaerah sets Cancel, Tambah and Simpan read it, and
    ''' ResetKomponen and Hapus clear it.
    ''' </summary>
    Private objCancel As New System.ComponentModel.CancelEventArgs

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
        ' Hides rather than closes the form, so the instance and its fields stay for the next time
        ' it is shown.
        Me.Hide()
    End Sub

    Private Sub Daerah_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before the header text is set, because the Daerah column exists only once the grid
        ' is bound to the list.
        TampilkanData()
        ' Menyesuaikan panjang lebar grd-->
        grdDaerah.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' Set data Strings
        With tipDaerah
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With
        lblDaerah.Text = My.Resources.strDaerah

        grdDaerah.Columns("Daerah").HeaderText = My.Resources.strDaerah
    End Sub

    ''' <summary>
    ''' Returns the form to add mode with an empty text box, no error mark and a cleared flag, so
    ''' the next validation starts fresh.
    ''' </summary>
    Private Sub ResetKomponen()
        Try
            ' Mengalihkan kemode Tambah/Update 
            DapatEdit(False)

            ' Kosongkan Text Data
            txtDaerah.Text = String.Empty
            errDaerah.SetError(txtDaerah, "")

            objCancel.Cancel = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub

    Private Sub TampilkanData()
        Cursor = Cursors.WaitCursor
        ' The grid is bound to the empty list before the fetch, so if the fetch throws the grid
        ' shows no rows rather than stale ones.
        Try
            ' Buat data bersifat kosong
            grdDaerah.DataSource = DaerahList.EmptyList
            ' Baru Tampilkan Data
            objDaerahList = DaerahList.GetDaerahList
            ' The fetched list is also kept in objDaerahList because ValidasiDaerah checks names
            ' against it.
            bsDaerah.DataSource = objDaerahList
            grdDaerah.DataSource = bsDaerah

            'Hidden Field Kode
            grdDaerah.Columns("Id").Visible = False
        Catch ex As Csla.DataPortalException
            ' DataPortalException wraps the error raised in the business layer, so
            ' BusinessException shows that inner cause.
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Tambah()
        Cursor = Cursors.WaitCursor
        Try
            Validasi()
            ' Validasi leaves Cancel True when the name is empty or already listed. Nothing is
            ' created then, and the error mark stays on the text box.
            If objCancel.Cancel Then Exit Sub

            ' A local, not the field, so adding never touches the record picked for editing.
            Dim objNewDaerah As Object
            objNewDaerah = [Lib].Daerah.NewDaerah()
            objNewDaerah.Daerah = txtDaerah.Text
            objNewDaerah.Save()

            ' Clearing before reloading leaves the form in add mode with the new entry visible in
            ' the grid.
            ResetKomponen()
            TampilkanData()
            MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strDaerah)

        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Hapus()
        Cursor = Cursors.WaitCursor
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If objCancel.Cancel Then Exit Sub


            ' An entry that UseOnProperty reports as in use is not deleted. Only the message is
            ' shown, and the form stays in edit mode.
            If Not [Lib].Daerah.UseOnProperty(objDaerah.Id) Then
                Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strDaerah)
                If result = MsgBoxResult.Yes Then
                    ' Delete Data
                    [Lib].Daerah.DeleteDaerah(objDaerah.Id)

                    ResetKomponen()

                    ' Mengalihkan ke modje tambah/update data
                    DapatEdit(False)
                    ' Baru Tampilkan Data
                    TampilkanData()

                    MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strDaerah)
                Else
                    ' Answering No also leaves edit mode, so the entry must be double-clicked
                    ' again to act on it.
                    ResetKomponen()
                    ' Mengalihkan ke modje tambah/update data
                    DapatEdit(False)
                End If
            Else
                MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strDaerah)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Simpan()
        Cursor = Cursors.WaitCursor
        Try

            Dim objDaerahClone As [Lib].Daerah
            ' Update Data
            objDaerah.Daerah = txtDaerah.Text

            ' When IsDirty reports no change, nothing is validated or saved, and the form just
            ' returns to add mode.
            If objDaerah.IsDirty() Then
                Validasi()
                If Not objCancel.Cancel Then
                    ' The clone is saved and the returned object replaces objDaerah. If Save
                    ' throws, the assignment is skipped and objDaerah keeps the edited but unsaved
                    ' entry.
                    objDaerahClone = objDaerah.Clone
                    objDaerah = objDaerahClone.Save

                    ' Baru Tampilkan Data
                    ResetKomponen()
                    TampilkanData()

                    ' Mengalihkan kemode Tambah/Update 
                    DapatEdit(False)

                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strDaerah)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    objDaerah = [Lib].Daerah.GetDaerah(objDaerah.Id)
                End If
            Else
                ' Reset Data
                ResetKomponen()
                DapatEdit(False)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps Tambah and the pair Simpan and Hapus on opposite sides. DapatEdit(True) is called only
    ''' from the double-click, which also fills objDaerah.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        ' False 	= 	Tambah Status
        ' True 		= 	Edit Status

        If objStatus = True Then
            tipDaerah.Items("tipSimpan").Enabled = True
            tipDaerah.Items("tipHapus").Enabled = True
            tipDaerah.Items("tipTambah").Enabled = False
        Else
            tipDaerah.Items("tipSimpan").Enabled = False
            tipDaerah.Items("tipHapus").Enabled = False
            tipDaerah.Items("tipTambah").Enabled = True
        End If
    End Sub

    Private Sub Validasi()
        ValidasiDaerah()
    End Sub
    ''' <summary>
    ''' Stops at the first failing rule, so an empty name is reported as empty, not as a duplicate.
    ''' For example, typing a name already in the grid sets errUnik and Cancel True. The uniqueness
    ''' check depends on the list from the last TampilkanData.
    ''' </summary>
    Private Sub ValidasiDaerah()
        ' --- validasi tidak boleh kosong------
        If txtDaerah.Text = String.Empty Then
            errDaerah.SetError(txtDaerah, My.Resources.errKosong)
            objCancel.Cancel = True
            Exit Sub
        End If
        ' -------- / --------

        ' ------ validasi kode unik -----------
        If objDaerahList.Contains(txtDaerah.Text) Then
            errDaerah.SetError(txtDaerah, My.Resources.errUnik)
            objCancel.Cancel = True
            Exit Sub
        End If
        ' -------- / --------

        errDaerah.SetError(txtDaerah, "")
        ' Passing both checks clears the mark and the flag, so a name corrected after a refusal
        ' can be saved.
        objCancel.Cancel = False
    End Sub

    Private Sub grdDaerah_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdDaerah.DoubleClick
        ' ResetKomponen runs before DapatEdit(True) because it switches to add mode itself. The
        ' entry is then fetched afresh by the Id of the first selected row.
        If grdDaerah.Rows.Count > 0 Then
            'Reset Data
            ResetKomponen()
            ' Mengalihkan ke modje tambah/update data
            DapatEdit(True)

            ' GET DATA
            objDaerah = [Lib].Daerah.GetDaerah(grdDaerah.SelectedRows(0).Cells("id").Value)
            ' SHOW DATA
            txtDaerah.Text = objDaerah.Daerah
        End If
    End Sub
End Class
