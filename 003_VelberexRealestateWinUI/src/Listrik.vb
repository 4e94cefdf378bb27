' Keeps a list of named entries on a Windows form. TampilkanData reads the whole list into a grid
' through a binding source. The toolbar adds an entry from the text box, and a double-clicked grid
' row loads an entry for saving or deletion. DapatEdit switches the buttons between add mode and
' edit mode. Validation reports through the shared objCancel flag and checks names against the
' list loaded last, so TampilkanData must run before any check.
Imports Velberex.Realestate.Win.[Lib]
Public Class Listrik
    ''' <summary>
    ''' Snapshot filled by TampilkanData. If that load failed it stays Nothing, Contains throws
    ''' inside ValidasiListrik, and the name is refused.
    ''' </summary>
    Private objListrikList As ListrikList
    ''' <summary>
    ''' Entry being edited, set by a grid double-click. Simpan, Hapus and the Id lookups depend on
    ''' it.
    ''' </summary>
    Private objListrik As [Lib].Listrik
    ''' <summary>
    ''' Shared by validation and the delete step: Validasi sets Cancel when the name is refused, and
    ''' ResetKomponen and Hapus clear it.
    ''' </summary>
    Dim objCancel As New System.ComponentModel.CancelEventArgs()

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
        ' Hiding keeps the form instance, with its loaded list, current entry and cancel flag, for
        ' the next showing.
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Clears the input and the cancel flag and returns to add mode. The error icon set by
    ''' ValidasiListrik is left as it is.
    ''' </summary>
    Private Sub ResetKomponen()
        txtListrik.Text = ""

        objCancel.Cancel = False
        DapatEdit(False)
    End Sub
    Private Sub TampilkanData()
        Try
            ' Re-read after every add, save and delete, so later uniqueness checks see the change.
            objListrikList = ListrikList.GetListrikList
            ' The old position may lie past the end of the new list.
            bsListrik.Position = 0
            bsListrik.DataSource = objListrikList
            grdListrik.DataSource = bsListrik
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error in Method TampilkanData")
        End Try
    End Sub
    Private Sub Tambah()
        Try
            ' Validasi returns nothing; its result is read from objCancel on the next line.
            Validasi()
            If objCancel.Cancel = False Then
                objListrik = [Lib].Listrik.NewListrik
                With objListrik
                    .Listrik = txtListrik.Text
                    ' The object returned by Save is not kept here; the refreshed list picks up
                    ' the new entry.
                    .Save()
                End With
                ResetKomponen()
                TampilkanData()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, My.Resources.strListrik)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error in Method Tambah")
        End Try
    End Sub
    Private Sub Simpan()
        Try
            ' Writing the text first lets IsDirty report whether the name changed. An unchanged
            ' name skips validation, which matters because the entry's own name is in the list:
            ' editing "A" and saving "A" would otherwise be refused as a duplicate.
            objListrik.Listrik = txtListrik.Text
            If objListrik.IsDirty Then
                Validasi()
                If objCancel.Cancel = False Then
                    ' objListrik takes the object returned by Save. If Save throws, it keeps the
                    ' edited instance.
                    objListrik = objListrik.Clone.Save()
                    ResetKomponen()
                    DapatEdit(False)
                    TampilkanData()
                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, My.Resources.strListrik)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    objListrik = [Lib].Listrik.GetListrik(objListrik.Id)
                End If
            Else
                ResetKomponen()
                DapatEdit(False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error in Method Simpan")
        End Try
    End Sub
    Private Sub Hapus()
        Dim result As MsgBoxResult
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If objCancel.Cancel = False Then
                ' An entry still in use shows errDelete and is kept.
                If Not [Lib].Listrik.UseOnProperty(objListrik.Id) Then
                    result = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strListrik)
                    If result = MsgBoxResult.Yes Then
                        [Lib].Listrik.DeleteListrik(objListrik.Id)
                        ResetKomponen()
                        DapatEdit(False)
                        TampilkanData()
                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, My.Resources.strListrik)
                    Else
                        ' Answering No leaves the entry and returns to add mode.
                        ResetKomponen()
                        DapatEdit(False)
                    End If
                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, My.Resources.strListrik)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error in Method Hapus")
        End Try
    End Sub
    ''' <summary>
    ''' True enables Simpan and Hapus and disables Tambah; False does the reverse. Buttons are found
    ''' by item name, so those names must exist in tipListrik.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            tipListrik.Items("tipSimpan").Enabled = True
            tipListrik.Items("tipHapus").Enabled = True
            tipListrik.Items("tipTambah").Enabled = False
        Else
            tipListrik.Items("tipSimpan").Enabled = False
            tipListrik.Items("tipHapus").Enabled = False
            tipListrik.Items("tipTambah").Enabled = True
        End If
    End Sub
    Private Sub Validasi()
        ValidasiListrik()
    End Sub
    Private Sub ValidasiListrik()
        Try
            ' Emptiness is tested before uniqueness. Every branch sets both the error text and the
            ' flag, so a passing check also removes an earlier error icon.
            If txtListrik.Text = String.Empty Then
                errListrik.SetError(txtListrik, My.Resources.errKosong)
                objCancel.Cancel = True
            ElseIf objListrikList.Contains(txtListrik.Text) Then
                errListrik.SetError(txtListrik, My.Resources.errUnik)
                objCancel.Cancel = True
            Else
                ' An empty error string clears the icon.
                errListrik.SetError(txtListrik, "")
                objCancel.Cancel = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error in Method validasiListrik")
            ' A name that could not be checked is not saved.
            objCancel.Cancel = True
        End Try
    End Sub
    Private Sub grdListrik_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdListrik.DoubleClick
        ' Guards only against an empty grid. SelectedRows(0) still needs a selected row, or it
        ' throws.
        If grdListrik.Rows.Count > 0 Then
            ' Clears any flag left by an earlier refused save before the new entry is loaded.
            ResetKomponen()
            DapatEdit(True)
            ' The Id is read from the grid column hidden in Listrik_Load; hidden columns keep
            ' their values.
            objListrik = [Lib].Listrik.GetListrik(grdListrik.SelectedRows(0).Cells("Id").Value())
            txtListrik.Text = objListrik.Listrik
        End If
    End Sub
    Private Sub Listrik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading first gives the grid its columns, which are renamed and hidden below.
        TampilkanData()
        With tipListrik
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With

        lblListrik.Text = My.Resources.strListrik

        ' A list that failed to load leaves the grid without columns.
        If grdListrik.Columns.Count = 0 Then Exit Sub
        grdListrik.Columns("Listrik").HeaderText = My.Resources.strListrik
        ' Hidden from view, but grdListrik_DoubleClick still reads it to fetch the entry.
        grdListrik.Columns("Id").Visible = False
    End Sub
End Class
