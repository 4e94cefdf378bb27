'************************************************************************
'*    Nama Class  : Tipe
'*    Tipe        : User Control
'*    Deskripsi   : Berfungsi untuk manipulasi data pada Tipe
'*    
'************************************************************************
Imports Velberex.Realestate.Win.Lib
''' <summary>
''' User control for listing, adding, renaming and deleting property types. Simpan and Hapus act on
''' the row loaded by double-clicking the grid, while Tambah always builds a new object.
''' </summary>
Public Class Tipe
    Dim objTipeList As TipeList
    Dim objTipe As Velberex.Realestate.Win.Lib.Tipe
    ''' <summary>
    ''' Shared validation flag. ValidasiTipe sets it, ResetKomponen and Hapus clear it, and Tambah
    ''' and Simpan only proceed while it is False.
    ''' </summary>
    Dim objCancel As New System.ComponentModel.CancelEventArgs


#Region " TOOLBAR "
    '' ToolStrip/Toolbar : Tampilkan Data
    Private Sub tipTampilkanData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        TampilkanData()
    End Sub
    '' ToolStrip/Toolbar : Tambah
    Private Sub tipTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Tambah()
    End Sub
    '' ToolStrip/Toolbar : Simpan
    Private Sub tipSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        Simpan()
    End Sub
    '' ToolStrip/Toolbar : Hapus
    Private Sub tipHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        Hapus()
    End Sub
    '' ToolStrip/Toolbar : Reset
    Private Sub tipReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub
    '' ToolStrip/Toolbar : Tutup
    Private Sub tipTutup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Hiding keeps the control and its loaded state for later reuse.
        Me.Hide()
    End Sub
#End Region

#Region "METHOD"

    Private Sub Tipe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid columns come from the bound list, so this must run before the columns are
        ' looked up by name below.
        TampilkanData()
        With Me.tipTipe
            ' Items are looked up by their designer Name. A renamed item makes the lookup return
            ' Nothing and the assignment fail.
            .Items.Item("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items.Item("tipTambah").Text = My.Resources.btnTambah
            .Items.Item("tipSimpan").Text = My.Resources.btnSimpan
            .Items.Item("tipHapus").Text = My.Resources.btnHapus
            .Items.Item("tipReset").Text = My.Resources.btnReset
            .Items.Item("tipTutup").Text = My.Resources.btnTutup
        End With
        Me.lblTipe.Text = My.Resources.strTipe
        ' Column names must match the property names of the list items.
        Me.grdTipe.Columns.Item("Tipe").HeaderText = My.Resources.strTipe
        Me.grdTipe.Columns.Item("Id").Visible = False
    End Sub
    '' 
    '' Method untuk mengembalikan kondisi komponen-komponen yang ada pada form
    '' ================================
    Private Sub ResetKomponen()
        Try
            'Aksi komponen
            Me.DapatEdit(False)

            ''Kosongkan text tertentu
            Me.txtTipe.Text = String.Empty

            ''Inisialisasi ErrorProvider
            Me.errTipe.SetError(Me.txtTipe, "")

            ''Cancel Validasi
            objCancel.Cancel = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub


    '' 
    '' Method untuk menampilkan data
    '' ================================
    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor

        ' The grid is bound to an empty list before fetching, so if GetTipeList fails the grid
        ' shows no rows. objTipeList keeps its previous value in that case.
        Try

            ''Kosongkan BindingSource      
            grdTipe.DataSource = TipeList.EmptyList()

            ''Ambil data
            objTipeList = TipeList.GetTipeList()

            ''Ikat kedalam BindingSource
            Me.bsTipe.DataSource = objTipeList
            Me.grdTipe.DataSource = Me.bsTipe

        Catch ex As Csla.DataPortalException
            ' BusinessException holds the exception raised inside the data portal.
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '' 
    '' Method untuk menambah data
    '' ================================
    Private Sub Tambah()
        ' A local, not the field, so adding never replaces the row loaded for editing.
        Dim objNewTipe As Object
        ''Set cursor to WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Try
            ''Panggil Method validasi
            Me.Validasi()
            ''Bila tidak ada validasi yang dilanggar
            If objCancel.Cancel = False Then

                ''Buat instance object Tipe
                objNewTipe = Velberex.Realestate.Win.Lib.Tipe.NewTipe()
                ''Set object berdasarkan komponen pada form
                With objNewTipe
                    ' objNewTipe is declared As Object, so Tipe and Save are resolved at run
                    ' time.
                    .Tipe = Me.txtTipe.Text
                    ''Simpan ke backend
                    .Save()
                End With
                ''kembalikan kondisi komponen ke kondisi semula
                Me.ResetKomponen()
                ''Tampilkan data
                Me.TampilkanData()
                ''Informasikan ke user
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strTipe)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '' 
    '' Method untuk menghapus data
    '' ================================
    Private Sub Hapus()
        Me.Cursor = Cursors.WaitCursor
        ' objTipe must have been loaded by a double-click. If it is Nothing, the failure is
        ' reported by the general Exception handler. Deletion is refused while UseOnProperty
        ' reports the type is still in use.
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            '' Bila tidak ada validasi yang dilanggar
            If objCancel.Cancel = False Then
                ''Cek Referential Integrity
                If Velberex.Realestate.Win.Lib.Tipe.UseOnProperty(objTipe.Id) = False Then

                    ''Buat objec MsgBoxResult
                    Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strTipe)
                    If result = MsgBoxResult.Yes Then
                        ''Hapus data
                        Velberex.Realestate.Win.Lib.Tipe.DeleteTipe(objTipe.Id)
                        ''Kembalikan kondisi awal
                        Me.ResetKomponen()
                        ''Tampilkan data
                        Me.DapatEdit(False)
                        ' The list is reloaded so the duplicate check no longer sees the deleted
                        ' name.
                        TampilkanData()
                        ''Informasikan ke user
                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strTipe)
                    Else
                        ''Kembalikan kondisi awal
                        Me.ResetKomponen()
                        ''Jadikan toolbar non-aktif
                        Me.DapatEdit(False)
                    End If

                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strTipe)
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

    '' 
    '' Method untuk menyimpan perubahan pada suatu data
    '' ================================
    Private Sub Simpan()
        ''Cursor = wait
        Me.Cursor = Cursors.WaitCursor
        Try

            ''Set object Tipe berdasarkan komponen pada form
            objTipe.Tipe = Me.txtTipe.Text


            ''Jika ada perubahan pada object Tipe
            If objTipe.IsDirty = True Then
                ''Panggil Method validasi
                Me.Validasi()
                ''Bila tidak ada validasi yang dilanggar
                If objCancel.Cancel = False Then

                    ''Update data
                    Dim objTipeClone As Velberex.Realestate.Win.Lib.Tipe = objTipe.Clone()
                    ' Save is called on a clone and its result is assigned back, so objTipe stays
                    ' unchanged if Save throws.
                    objTipe = objTipeClone.Save()

                    ' ResetKomponen already calls DapatEdit(False), so the call below repeats it.
                    Me.ResetKomponen()

                    ''Jadikan toolbar non-aktif
                    Me.DapatEdit(False)
                    ''Tampilkan data
                    TampilkanData()
                    ''Informasikan ke user
                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strTipe)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    objTipe = Velberex.Realestate.Win.Lib.Tipe.GetTipe(objTipe.Id)
                End If
            Else
                ''Kembalikan kondisi awal
                Me.ResetKomponen()
                ''Jadikan toolbar non-aktif
                Me.DapatEdit(False)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            ''Cursor = default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '' 
    '' Method untuk mengaktifkan button Tool
    '' ================================
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            ' Simpan and Hapus are enabled only while a row is loaded, and Tambah only while none
            ' is. The designer starts with Simpan and Hapus disabled.
            Me.tipTipe.Items.Item("tipSimpan").Enabled = True
            Me.tipTipe.Items.Item("tipHapus").Enabled = True
            Me.tipTipe.Items.Item("tipTambah").Enabled = False
        Else
            Me.tipTipe.Items.Item("tipSimpan").Enabled = False
            Me.tipTipe.Items.Item("tipHapus").Enabled = False
            Me.tipTipe.Items.Item("tipTambah").Enabled = True
        End If
    End Sub

    '' 
    '' Method untuk validasi data
    '' ================================
    Private Sub Validasi()
        Call ValidasiTipe()
    End Sub


    '' 
    '' Method untuk validasi data pada 
    '' kontrol berinisial txtTipe  
    '' ================================
    Private Sub ValidasiTipe()
        ' Only an exactly empty text is rejected. Uniqueness is checked against objTipeList as
        ' last loaded by TampilkanData, not against the backend.
        If Me.txtTipe.Text = String.Empty Then
            ''Beri tanda ada isian yang kosong
            Me.errTipe.SetError(Me.txtTipe, My.Resources.errKosong)
            ''Cancel Validasi
            objCancel.Cancel = True
        ElseIf objTipeList.Contains(Me.txtTipe.Text) Then
            ''Beri tanda isian sudah ada
            Me.errTipe.SetError(Me.txtTipe, My.Resources.errUnik)
            ''Cancel Validasi
            objCancel.Cancel = True
        Else
            ''Hapus tanda pada isian
            Me.errTipe.SetError(Me.txtTipe, "")
            ''Cancel Validasi
            objCancel.Cancel = False
        End If
    End Sub

#End Region


#Region "Edit Data"


    '' user-interface for editing data

    Private Sub grdTipe_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTipe.DoubleClick
        If Me.grdTipe.Rows.Count > 0 Then
            Call Me.ResetKomponen()
            ' This disables Tambah, so adding cannot run while a row is loaded for editing.
            Call Me.DapatEdit(True)
            ' The record is fetched fresh by Id instead of being read from the grid cells.
            ' ResetKomponen runs first so old error marks and the flag are cleared.
            objTipe = Velberex.Realestate.Win.Lib.Tipe.GetTipe(Me.grdTipe.SelectedRows(0).Cells.Item("Id").Value)
            Me.txtTipe.Text = objTipe.Tipe
        End If
    End Sub


#End Region


End Class
