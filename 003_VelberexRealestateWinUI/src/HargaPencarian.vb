' Maintains a list of price search ranges, each with a description, a minimum and a maximum, shown
' in a grid and edited through three text boxes and a toolbar. Double-clicking a grid row copies
' it into the boxes and remembers its Id, which the update and delete paths then use. Add and save
' first run Validasi, which sets a shared cancel flag that the click handler checks before
' writing. Every successful action then clears the boxes with ResetKomponen and reloads the grid
' with TampilkanData.
Imports Velberex.Realestate.Win.Lib
Public Class HargaPencarian

    ''' <summary>
    ''' Key of the record loaded by the last grid double-click; only that handler sets it, and
    ''' Simpan and Hapus both act on it.
    ''' </summary>
    Dim Id As Long
    Dim objHargaPencarianList As HargaPencarianList
    Dim objHargaPencarian As Velberex.Realestate.Win.Lib.HargaPencarian
    ''' <summary>
    ''' Used only as a shared True/False flag: any validator can set it, and the add and save click
    ''' handlers read it.
    ''' </summary>
    Dim objCancel As New System.ComponentModel.CancelEventArgs

    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        TampilkanData()
    End Sub

    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Validasi()
        ' Validasi clears the flag first, so only failures found in this pass can block the add.
        If objCancel.Cancel = False Then
            Tambah()
            ResetKomponen()
            TampilkanData()
        End If
    End Sub

    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        Validasi()
        If objCancel.Cancel = False Then
            Simpan()
            ResetKomponen()
            TampilkanData()
        End If

    End Sub

    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        ' A save refused by validation leaves the flag set; it does not stop a delete.
        objCancel.Cancel = False
        If objCancel.Cancel = False Then
            Hapus()
            ResetKomponen()
            TampilkanData()
        End If
    End Sub

    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub

    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        Me.Hide()
    End Sub

    'Prosedur Tambahan
    Private Sub ResetKomponen()
        txtKeterangan.Text = String.Empty
        ' The integer 0 is converted to the text "0", which the exact "0" comparisons in
        ' ValidasiHargaMax match.
        txtHargaMinimal.Text = 0
        txtHargaMaximal.Text = 0

        objCancel.Cancel = False


        ' Puts the toolbar back in add mode: add enabled, save and delete disabled until a row is
        ' double-clicked again.
        DapatEdit(False)
    End Sub

    Private Sub TampilkanData()
        Try
            objHargaPencarianList = HargaPencarianList.GetHargaPencarianList
            ' The old position may lie past the end of the new list.
            bsHargaPencarian.Position = 0
            ' The grid is bound through the BindingSource, so assigning a fresh list here
            ' refreshes the rows shown.
            bsHargaPencarian.DataSource = objHargaPencarianList
            grdHargaPencarian.DataSource = bsHargaPencarian
            With grdHargaPencarian
                .Columns("Keterangan").HeaderText = My.Resources.strHargaPencarian
                .Columns("HargaMin").HeaderText = My.Resources.strHargaMin
                .Columns("HargaMax").HeaderText = My.Resources.strHargaMax
                ' Hidden from view, but the double-click handler still reads this column to fill
                ' Id.
                .Columns("Id").Visible = False
            End With

            With grdHargaPencarian
                .Columns("Keterangan").DisplayIndex = 0
                .Columns("HargaMin").DisplayIndex = 1
                .Columns("HargaMax").DisplayIndex = 2
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        End Try

    End Sub

    Private Sub Tambah()
        Try
            objHargaPencarian = Velberex.Realestate.Win.Lib.HargaPencarian.NewHargaPencarian
            With objHargaPencarian


                .Keterangan = txtKeterangan.Text
                ' The box text is assigned straight to the property and converted implicitly; a
                ' conversion failure goes to the catch below, and nothing is saved.
                .HargaMin = txtHargaMinimal.Text
                .HargaMax = txtHargaMaximal.Text

                .Save()
            End With
            MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strHargaPencarian)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        End Try
    End Sub

    Private Sub Simpan()
        Try
            ' The record is fetched again by Id, so only the three edited fields come from the
            ' form, not the whole grid row.
            objHargaPencarian = Velberex.Realestate.Win.Lib.HargaPencarian.GetHargaPencarian(Id)
            With objHargaPencarian


                .Keterangan = txtKeterangan.Text
                .HargaMin = txtHargaMinimal.Text
                .HargaMax = txtHargaMaximal.Text
                .Save(True)
            End With
            MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strHargaPencarian)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        End Try
    End Sub

    Private Sub Hapus()
        Try
            ' If the user answers No, nothing is deleted, but tipHapus_Click still clears the
            ' boxes afterwards, so the row has to be double-clicked again.
            Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strHargaPencarian)
            If result = MsgBoxResult.Yes Then
                Velberex.Realestate.Win.Lib.HargaPencarian.DeleteHargaPencarian(Id)
                ResetKomponen()
                DapatEdit(False)
                MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strHargaPencarian)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        End Try
    End Sub

    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            tipHargaPencarian.Items("tipSimpan").Enabled = True
            tipHargaPencarian.Items("tipHapus").Enabled = True
            tipHargaPencarian.Items("tipTambah").Enabled = False
        Else
            tipHargaPencarian.Items("tipSimpan").Enabled = False
            tipHargaPencarian.Items("tipHapus").Enabled = False
            tipHargaPencarian.Items("tipTambah").Enabled = True
        End If
    End Sub

    Private Sub Validasi()
        objCancel.Cancel = False

        ' All three checks run even after one fails, so every empty field gets its own error
        ' marker in a single pass.
        ValidasiHargaPencarian()
        ValidasiHargaMin()
        ValidasiHargaMax()

    End Sub

    Private Sub ValidasiHargaPencarian()
        Try
            ' Only an empty description is rejected; text made only of spaces passes.
            If txtKeterangan.Text = String.Empty Then
                errHargaPencarian.SetError(txtKeterangan, My.Resources.errKosong)
                objCancel.Cancel = True
            Else
                errHargaPencarian.SetError(txtKeterangan, "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method validasiHargaPencarian")
        End Try
    End Sub

    Private Sub ValidasiHargaMin()
        Try
            ' Text here is numeric or empty because the TextChanged handler clears anything else,
            ' so emptiness is the only case to check.
            If txtHargaMinimal.Text = String.Empty Then
                errHargaPencarian.SetError(txtHargaMinimal, My.Resources.errKosong)
                objCancel.Cancel = True
            Else
                errHargaPencarian.SetError(txtHargaMinimal, "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method validasihargaMin")
        End Try
    End Sub

    Private Sub ValidasiHargaMax()
        Try
            If txtHargaMaximal.Text = String.Empty Then
                errHargaPencarian.SetError(txtHargaMaximal, My.Resources.errKosong)
                objCancel.Cancel = True
            ElseIf txtHargaMinimal.Text = "0" And txtHargaMaximal.Text = "0" Then
                errHargaPencarian.SetError(txtHargaMaximal, My.Resources.errJanganNol)
                objCancel.Cancel = True
            ElseIf txtHargaMaximal.Text = "0" Then
                errHargaPencarian.SetError(txtHargaMaximal, My.Resources.errLebihbesar0)
                objCancel.Cancel = True
            Else
                errHargaPencarian.SetError(txtHargaMaximal, "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method validasihargaMax")
        End Try
    End Sub

    Private Sub grdHargaPencarian_DoubleClick(ByVal _
       sender As Object, ByVal e As System.EventArgs) _
       Handles grdHargaPencarian.DoubleClick
        ' ResetKomponen disables save and delete, so DapatEdit(True) has to come after it to
        ' enable them for the chosen row.
        If grdHargaPencarian.Rows.Count > 0 Then
            ResetKomponen()
            DapatEdit(True)

            ' The first selected row is read, and the cell value is converted implicitly to Long.
            Id = grdHargaPencarian.SelectedRows(0).
            Cells("Id").Value
            txtKeterangan.Text = grdHargaPencarian.SelectedRows(0).
            Cells("Keterangan").Value
            ' Setting Text raises TextChanged, which keeps a numeric value as it is.
            txtHargaMinimal.Text = grdHargaPencarian.SelectedRows(0).
            Cells("HargaMin").Value

            txtHargaMaximal.Text = grdHargaPencarian.SelectedRows(0).
            Cells("HargaMax").Value
        End If
    End Sub

    Private Sub HargaPencarian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is loaded before the toolbar and label texts are set from the resources.
        TampilkanData()
        With tipHargaPencarian
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With

        lblKeterangan.Text = My.Resources.strHargaPencarian
        lblHargaMinimal.Text = My.Resources.strHargaMin
        lblHargaMaximal.Text = My.Resources.strHargaMax
    End Sub

    Private Sub txtHargaMinimal_GotFocus(ByVal _
          sender As Object, ByVal e As System.EventArgs) _
          Handles txtHargaMinimal.GotFocus
        ' Text compared with a number is compared as a number, so "0" and "0.00" both count as
        ' zero and are cleared, and typing then starts on an empty field.
        If txtHargaMinimal.Text = 0 Then
            txtHargaMinimal.Text = String.Empty
        End If
    End Sub


    Private Sub txtHargaMinimal_LostFocus(ByVal _
         sender As Object, ByVal e As System.EventArgs) _
         Handles txtHargaMinimal.LostFocus
        If txtHargaMinimal.Text = String.Empty Then
            ' Restores the "0" that ValidasiHargaMax looks for, so an untouched field reads as
            ' zero rather than empty.
            txtHargaMinimal.Text = 0
        End If
    End Sub

    Private Sub txtHargaMinimal_TextChanged(ByVal _
           sender As Object, ByVal e As System.EventArgs) _
           Handles txtHargaMinimal.TextChanged
        ' Any text that is not numeric clears the whole field: typing "12a" leaves it empty, not
        ' "12". A leading "-" on its own is also cleared.
        If Not (IsNumeric(txtHargaMinimal.Text)) Then
            txtHargaMinimal.Text = String.Empty
        End If
    End Sub

    Private Sub txtHargaMaximal_GotFocus(ByVal _
           sender As Object, ByVal e As System.EventArgs) _
           Handles txtHargaMaximal.GotFocus
        ' The same clearing as for the minimum box, so typing replaces the placeholder zero.
        If txtHargaMaximal.Text = 0 Then
            txtHargaMaximal.Text = String.Empty
        End If
    End Sub


    Private Sub txtHargaMaximal_LostFocus(ByVal _
         sender As Object, ByVal e As System.EventArgs) _
         Handles txtHargaMaximal.LostFocus
        ' An empty box goes back to "0", which ValidasiHargaMax then reports as errJanganNol or
        ' errLebihbesar0 instead of errKosong.
        If txtHargaMaximal.Text = String.Empty Then
            txtHargaMaximal.Text = 0
        End If
    End Sub

    Private Sub txtHargaMaximal_TextChanged(ByVal _
           sender As Object, ByVal e As System.EventArgs) _
           Handles txtHargaMaximal.TextChanged
        ' The same numeric filter as the minimum box; clearing the text raises TextChanged again,
        ' but empty text stays empty, so the handler does not loop.
        If Not (IsNumeric(txtHargaMaximal.Text)) Then
            txtHargaMaximal.Text = String.Empty
        End If
    End Sub


End Class
