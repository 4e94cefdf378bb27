' Shows the group entries in a grid and lets the user add, rename and delete them from a toolbar.
' TampilkanData reloads the whole list into the grid through a binding source, and double-clicking
' a row loads that entry into objKelompok and the text box and switches the toolbar to edit mode.
' Tambah and Simpan call Validasi first, which sets the shared objCancel flag, and they write only
' when the flag is false. After each change the inputs are reset and the grid is reloaded, which
' also refreshes the list that the uniqueness check reads.
Imports Velberex.Realestate.Win.Lib
Public Class Kelompok

#Region "Deklarasi Variables"
    Private objKelompokList As KelompokList
    Private objKelompok As Global.Velberex.Realestate.Win.Lib.Kelompok
    ''' <summary>
    ''' Used only as a shared pass/fail flag: ValidasiKelompok and ResetKomponen write Cancel, and
    ''' Tambah and Simpan read it to decide whether to save.
    ''' </summary>
    Private objCancel As New ComponentModel.CancelEventArgs
#End Region

#Region "Event"
#Region "Click tool bar"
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
        ' Hide keeps the form instance, so its fields and the loaded list remain until it is shown
        ' again.
        Me.Hide()
    End Sub
#End Region

#Region "Form Load"
    Private Sub Kelompok_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call TampilkanData()

        With Me.tipKelompok
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With

        Me.lblKelompok.Text = My.Resources.strKelompok

        Me.grdKelompok.Columns("Kelompok").HeaderText = My.Resources.strKelompok
        ' The hidden Id column is still read by the double-click handler to fetch the selected
        ' entry.
        Me.grdKelompok.Columns("Id").Visible = False
    End Sub
#End Region
#End Region

#Region "Methods"

#Region "Reset Komponen"
    ''' <summary>
    ''' Leaves objKelompok as it is, so it still refers to the last entry loaded from the grid.
    ''' </summary>
    Private Sub ResetKomponen()
        Try
            Call DapatEdit(False)
            Me.txtKelompok.Text = String.Empty
            Me.errKelompok.SetError(Me.txtKelompok, "")
            Me.objCancel.Cancel = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub
#End Region

#Region "Tampil Data"
    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The grid shows an empty list while fetching, so if GetKelompokList throws, the grid
            ' stays empty instead of showing the stale list.
            Me.grdKelompok.DataSource = KelompokList.EmptyList
            Me.objKelompokList = KelompokList.GetKelompokList
            Me.bsKelompok.DataSource = Me.objKelompokList
            Me.grdKelompok.DataSource = bsKelompok

        Catch ex As Csla.DataPortalException
            ' A DataPortalException wraps the error raised by the data access, and
            ' BusinessException.ToString shows that inner error with its stack.
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Tambah"
    Private Sub Tambah()
        Me.Cursor = Cursors.WaitCursor
        Try
            Validasi()
            ' When validation fails, the error provider already marks the text box, so nothing
            ' else is shown.
            If Me.objCancel.Cancel = False Then
                Dim objNewKelompok As Object
                ' Declared As Object, so .Kelompok and .Save below are late-bound. The object
                ' returned by Save is not kept, because the grid is reloaded afterwards.
                objNewKelompok = Global.Velberex.Realestate.Win.Lib.Kelompok.NewKelompok
                With objNewKelompok
                    .Kelompok = Me.txtKelompok.Text
                    .Save()
                    Call ResetKomponen()
                End With
                Call TampilkanData()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strKelompok)
            End If

        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Hapus"
    Private Sub Hapus()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            Me.objCancel.Cancel = False
            If Me.objCancel.Cancel = False Then
                ' Needs objKelompok loaded by a grid double-click, which is also the only path
                ' here that enables the Delete button. An entry that UseOnProperty reports as in
                ' use is not deleted, and errDelete is shown.
                If Not Global.Velberex.Realestate.Win.Lib.Kelompok.UseOnProperty(Me.objKelompok.Id) Then
                    Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strKelompok)
                    If result = MsgBoxResult.Yes Then
                        Global.Velberex.Realestate.Win.Lib.Kelompok.DeleteKelompok(Me.objKelompok.Id)
                        Call ResetKomponen()
                        Call DapatEdit(False)
                        Call TampilkanData()
                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strKelompok)
                    Else
                        ' Choosing No also leaves edit mode and clears the text box.
                        Call ResetKomponen()
                        Call DapatEdit(False)
                    End If
                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strKelompok)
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
#End Region

#Region "Simpan"
    Private Sub Simpan()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The typed name goes into the business object first, so IsDirty decides whether
            ' anything changed. If it reports no change, the form resets without validating or
            ' saving.
            Me.objKelompok.Kelompok = Me.txtKelompok.Text
            If Me.objKelompok.IsDirty = True Then
                Validasi()
                If Me.objCancel.Cancel = False Then
                    ' Saves a clone and keeps the returned instance, so if Save throws,
                    ' objKelompok still holds the unsaved edit rather than a half-updated object.
                    Dim objKelompokClone As Global.Velberex.Realestate.Win.Lib.Kelompok = Me.objKelompok.Clone
                    Me.objKelompok = objKelompokClone.Save
                    Call ResetKomponen()
                    Call DapatEdit(False)
                    Call TampilkanData()
                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strKelompok)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    Me.objKelompok = Global.Velberex.Realestate.Win.Lib.Kelompok.GetKelompok(Me.objKelompok.Id)
                End If
            Else
                Call ResetKomponen()
                Call DapatEdit(False)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Dapat Edit"
    ''' <summary>
    ''' True means an existing entry is being edited (Save and Delete on, Add off), and False means
    ''' the reverse.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            Me.tipKelompok.Items("tipSimpan").Enabled = True
            Me.tipKelompok.Items("tipHapus").Enabled = True
            Me.tipKelompok.Items("tipTambah").Enabled = False
        Else
            Me.tipKelompok.Items("tipSimpan").Enabled = False
            Me.tipKelompok.Items("tipHapus").Enabled = False
            Me.tipKelompok.Items("tipTambah").Enabled = True
        End If
    End Sub
#End Region

#Region "Validate"

    Private Sub Validasi()
        ValidasiKelompok()
    End Sub
#Region "Validasi Kelompok"

    ''' <summary>
    ''' Has three outcomes. An empty text gives errKosong, a name found in objKelompokList gives
    ''' errUnik, and any other name clears the error and the flag. The list is the one from the last
    ''' TampilkanData, so entries added elsewhere since then are not checked.
    ''' </summary>
    Private Sub ValidasiKelompok()

        If Me.txtKelompok.Text = String.Empty Then
            Me.errKelompok.SetError(Me.txtKelompok, My.Resources.errKosong)
            Me.objCancel.Cancel = True
        ElseIf Me.objKelompokList.Contains(Me.txtKelompok.Text) Then
            Me.errKelompok.SetError(Me.txtKelompok, My.Resources.errUnik)
            Me.objCancel.Cancel = True
        Else
            Me.errKelompok.SetError(Me.txtKelompok, "")
            Me.objCancel.Cancel = False
        End If
    End Sub

#End Region
#End Region

#End Region


#Region "Grid Kelompok"
    Private Sub grdKelompok_DoubleClick(sender As Object, e As System.EventArgs) Handles grdKelompok.DoubleClick
        ' With an empty grid nothing happens and the toolbar stays as it was.
        If Me.grdKelompok.Rows.Count > 0 Then

            ' Resetting first clears any error mark and the Cancel flag left by an earlier edit
            ' before the new entry is loaded.
            Call Me.ResetKomponen()
            Call Me.DapatEdit(True)

            ' Fetches a fresh copy by the row's Id instead of using the bound row object, so edits
            ' affect only objKelompok until Simpan saves them.
            Me.objKelompok = Global.Velberex.Realestate.Win.Lib.Kelompok.GetKelompok(Me.grdKelompok.SelectedRows(0).Cells("Id").Value)
            Me.txtKelompok.Text = Me.objKelompok.Kelompok

        End If
    End Sub
#End Region
End Class
