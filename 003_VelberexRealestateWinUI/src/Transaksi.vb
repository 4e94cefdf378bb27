' Runs a form for maintaining Transaksi entries. The grid is filled from TransaksiList, a
' double-click loads one entry into txtTransaksi for editing, and the menu strip adds, saves,
' deletes or clears it. Changes go through the Lib business objects, and each successful one
' reloads the grid through TampilkanData. Tambah and Simpan share Validasi, which writes its
' verdict into objCancel and its message into errTransaksi. DapatEdit switches the menu between
' adding mode and editing mode, and Simpan and Hapus rely on objTransaksi having been set by the
' grid double-click first.
Imports Velberex.Realestate.Win.[Lib]
Imports Csla

Public Class Transaksi

    ''' <summary>
    ''' List from the last TampilkanData call. It backs the grid through bsTransaksi and is the list
    ''' that the duplicate check in ValidasiTransaksi searches.
    ''' </summary>
    Private objTransaksiList As TransaksiList
    ''' <summary>
    ''' Entry loaded by the grid double-click. Simpan and Hapus act on it, and Simpan replaces it
    ''' with the object that Save returns.
    ''' </summary>
    Private objTransaksi As [Lib].Transaksi

    ''' <summary>
    ''' Holds the result of the last validation. Tambah and Simpan act only while Cancel is False,
    ''' and ResetKomponen and Hapus clear it.
    ''' </summary>
    Private objCancel As New System.ComponentModel.CancelEventArgs

#Region " Menu Strip "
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
        ' Hides rather than closes, so the form and its fields stay alive for the next Show.
        Me.Hide()
    End Sub
#End Region

    Private Sub Transaksi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binds the grid first so that the columns named below can be looked up.
        TampilkanData()

#Region " Set Isi Menu Strip "
        With tipTransaksi
            .Items.Item("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items.Item("tipTambah").Text = My.Resources.btnTambah
            .Items.Item("tipSimpan").Text = My.Resources.btnSimpan
            .Items.Item("tipHapus").Text = My.Resources.btnHapus
            .Items.Item("tipReset").Text = My.Resources.btnReset
            .Items.Item("tipTutup").Text = My.Resources.btnTutup
        End With
#End Region

        lblTransaksi.Text = My.Resources.strTransaksi

        grdTransaksi.Columns("Transaksi").HeaderText = My.Resources.strTransaksi

        ' The Id column stays in the grid though hidden, because the double-click handler reads
        ' the entry's Id from it.
        grdTransaksi.Columns("Id").Visible = False

    End Sub

#Region " Reset Komponen "
    Private Sub ResetKomponen()
        Try
            DapatEdit(False)

            txtTransaksi.Text = String.Empty

            errTransaksi.SetError(txtTransaksi, "")

            ' Clearing the flag lets the next Tambah or Simpan start from a fresh validation.
            objCancel.Cancel = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub
#End Region

#Region " Tampilkan Data "
    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Binding the empty list first clears the old rows, so if the fetch below throws, the
            ' grid is left showing the empty list rather than the previous rows.
            grdTransaksi.DataSource = TransaksiList.EmptyList()
            objTransaksiList = TransaksiList.GetTransaksiList()
            bsTransaksi.DataSource = objTransaksiList
            grdTransaksi.DataSource = bsTransaksi

        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString(), MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Tambah Data "
    Private Sub Tambah()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Validasi sets objCancel. For example, an empty text box sets Cancel to True and
            ' shows errKosong, and nothing is saved.
            Validasi()

            If Not objCancel.Cancel Then
                ' Declared As Object, so Transaksi and Save below are resolved at run time by late
                ' binding.
                Dim objNewTransaksi As Object = [Lib].Transaksi.NewTransaksi()
                With objNewTransaksi
                    .Transaksi = txtTransaksi.Text
                    .Save()
                    ResetKomponen()
                End With

                ' Reloading also refreshes objTransaksiList, so the new name counts as a duplicate
                ' on the next add.
                TampilkanData()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strTransaksi)
            End If
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString(), MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Hapus Data "
    Private Sub Hapus()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If Not objCancel.Cancel Then
                ' An entry that UseOnProperty reports as in use is not deleted, and the user sees
                ' errDelete instead.
                If Not [Lib].Transaksi.UseOnProperty(CInt(objTransaksi.Id)) Then
                    Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strTransaksi)
                    If result = MsgBoxResult.Yes Then

                        [Lib].Transaksi.DeleteTransaksi(objTransaksi.Id)
                        ResetKomponen()
                        DapatEdit(False)
                        TampilkanData()

                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strTransaksi)
                    Else
                        ' Declining the prompt still leaves edit mode and clears the text box.
                        ResetKomponen()
                        DapatEdit(False)
                    End If
                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strTransaksi)
                End If
            End If
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString(), MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Simpan Data "
    Private Sub Simpan()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Copying the text in first lets IsDirty tell whether the user actually changed
            ' anything.
            objTransaksi.Transaksi = txtTransaksi.Text

            If objTransaksi.IsDirty Then

                Validasi()

                If Not objCancel.Cancel Then
                    ' objTransaksi is replaced only once Save on the clone returns, so a save that
                    ' throws leaves objTransaksi as it was.
                    Dim objTransaksiClone As [Lib].Transaksi = objTransaksi.Clone

                    objTransaksi = objTransaksiClone.Save()

                    ResetKomponen()
                    DapatEdit(False)
                    TampilkanData()

                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strTransaksi)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    objTransaksi = [Lib].Transaksi.GetTransaksi(objTransaksi.Id)
                End If
            Else
                ' Nothing changed, so the form returns to adding mode without saving.
                ResetKomponen()
                DapatEdit(False)
            End If
        Catch ex As DataPortalException
            MsgBox(ex.BusinessException.ToString(), MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Dapat Edit "
    ''' <summary>
    ''' True is editing mode for a loaded entry, with Simpan and Hapus on and Tambah off. False is
    ''' adding mode, the reverse.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus Then
            tipTransaksi.Items.Item("tipSimpan").Enabled = True
            tipTransaksi.Items.Item("tipHapus").Enabled = True
            tipTransaksi.Items.Item("tipTambah").Enabled = False
        Else
            tipTransaksi.Items.Item("tipSimpan").Enabled = False
            tipTransaksi.Items.Item("tipHapus").Enabled = False
            tipTransaksi.Items.Item("tipTambah").Enabled = True
        End If
    End Sub
#End Region

#Region " Validasi "
    Private Sub Validasi()
        ValidasiTransaksi()
    End Sub

    ''' <summary>
    ''' Each branch sets Cancel, so the flag reflects only the current text. The duplicate check
    ''' searches objTransaksiList as last loaded by TampilkanData.
    ''' </summary>
    Private Sub ValidasiTransaksi()
        If txtTransaksi.Text = String.Empty Then
            errTransaksi.SetError(txtTransaksi, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf objTransaksiList.Contains(txtTransaksi.Text) Then
            errTransaksi.SetError(txtTransaksi, My.Resources.errUnik)
            objCancel.Cancel = True
        Else
            errTransaksi.SetError(txtTransaksi, "")
            objCancel.Cancel = False
        End If
    End Sub
#End Region

    Private Sub grdTransaksi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransaksi.DoubleClick

        ' Does nothing when the grid has no rows.
        If grdTransaksi.Rows.Count > 0 Then
            ' Resetting first clears any earlier error message and validation flag before the new
            ' entry is shown.
            ResetKomponen()
            DapatEdit(True)

            ' Loads the entry by the hidden Id cell of the first selected row.
            objTransaksi = [Lib].Transaksi.GetTransaksi(grdTransaksi.SelectedRows(0).Cells("Id").Value)

            txtTransaksi.Text = objTransaksi.Transaksi
        End If
    End Sub

End Class
