' Lets a user list, add, edit and delete the Denah records of one property, whose id is passed to
' the constructor, and keep an image file for each record. The toolbar handlers check the two
' inputs through a shared cancel flag, call the CSLA-based Denah objects to save or delete, copy
' the chosen image into a denah folder under the startup path, then clear the inputs and reload
' the grid. Double-clicking a grid row loads that record into the inputs and puts the toolbar into
' edit mode, which Save and Delete rely on. For users whose group id is 3 the add, save and delete
' buttons are never enabled.
Imports Velberex.Realestate.Win.Lib
Imports System.IO
Imports Csla
Imports System.ComponentModel


Public Class Denah

    ''' <summary>
    ''' Rows currently bound to the grid, replaced on each reload.
    ''' </summary>
    Private objDenahList As DenahList
    ''' <summary>
    ''' Record being edited: set by a grid double-click or TambahDenah, and replaced by the object a
    ''' save returns.
    ''' </summary>
    Private objDenah As Velberex.Realestate.Win.Lib.Denah
    ''' <summary>
    ''' Shared validation result: the Validasi methods set Cancel, and Add and Save go on only while
    ''' it is False.
    ''' </summary>
    Private objCancel As CancelEventArgs
    Private objUser As [Lib].User

    ''' <summary>
    ''' Property id that filters the list and is stored on each new record.
    ''' </summary>
    Private mID As Long

    ''' <summary>
    ''' Add runs only when both inputs pass validation; afterwards the inputs are cleared and the
    ''' grid reloaded.
    ''' </summary>
    Private Sub tipTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        ValidasiDenah()
        If Not objCancel.Cancel Then
            TambahDenah()
            ResetKomponenDenah()
            TampilkanDenah()
        End If
    End Sub

    ''' <summary>
    ''' Save is enabled only after a grid double-click, which is what sets objDenah for SimpanDenah.
    ''' </summary>
    Private Sub tipSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        ValidasiDenah()
        If Not objCancel.Cancel Then
            SimpanDenah()
            ResetKomponenDenah()
            TampilkanDenah()
            DapatEditDenah(False)
        End If
    End Sub

    ''' <summary>
    ''' Delete acts on the selected grid row rather than on objDenah, and asks for confirmation
    ''' first.
    ''' </summary>
    Private Sub tipHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        HapusDenah()
        ResetKomponenDenah()
        DapatEditDenah(False)
        TampilkanDenah()
    End Sub

    Private Sub tipReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponenDenah()
        DapatEditDenah(False)
    End Sub

        ''' <summary>
        ''' With AutoSize the PictureBox takes the image size; if it is smaller than the form both
        ''' ways it is centred, e.g. 400×300 in an 800×600 form gives Top 150 and Left 200,
        ''' otherwise it stays at the origin and the panel scrolls.
        ''' </summary>
        Private Sub tipTampilkanGambar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipTampilkanGambar.Click
            Dim frm As FrmContainer = New FrmContainer
            Dim pnl As Panel = New Panel
            Dim pic As PictureBox = New PictureBox

            pic.Image = picDenah.Image
            pic.SizeMode = PictureBoxSizeMode.AutoSize

            If pic.Height < frm.Height And pic.Width < frm.Width Then
                pic.Top = (frm.Height - pic.Height) / 2
                pic.Left = (frm.Width - pic.Width) / 2
            End If

            pnl.Controls.Add(pic)
            pnl.AutoScroll = True

            frm.Controls.Add(pnl)
            pnl.Dock = DockStyle.Fill
            frm.ShowDialog()
        End Sub

    ''' <summary>
    ''' Only the Nama column stays visible; the hidden Id column still supplies the value read on
    ''' delete and double-click.
    ''' </summary>
    Private Sub Denah_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            With tipDenah
                .Items("tipTambah").Text = My.Resources.btnTambah
                .Items("tipSimpan").Text = My.Resources.btnSimpan
                .Items("tipHapus").Text = My.Resources.btnHapus
                .Items("tipReset").Text = My.Resources.btnReset
                tipTampilkanGambar.Text = My.Resources.btnTampilkanGambar
            End With

            lblNama.Text = My.Resources.strNama
            lblDenah.Text = My.Resources.strDenah

            grdDenah.Columns("Nama").HeaderText = My.Resources.strDenah
            grdDenah.Columns("Id").Visible = False
            grdDenah.Columns("Path").Visible = False
            grdDenah.Columns("IdProperti").Visible = False
        End Sub

    ''' <summary>
    ''' InitializeComponent must run before the toolbar items are touched, and the grid is filled
    ''' here, before the form loads.
    ''' </summary>
    Public Sub New(ByVal id As Long, ByVal idUser As Long)
        objCancel = New CancelEventArgs
        objUser = [Lib].User.NewUser()
        InitializeComponent()
        mID = id
        objUser = [Lib].User.GetUser(idUser)

        If objUser.IdKelompokUser = 3 Then
            tipDenah.Items("tipTambah").Enabled = False
            tipDenah.Items("tipSimpan").Enabled = False
            tipDenah.Items("tipHapus").Enabled = False
        End If

        TampilkanDenah()
    End Sub

    ''' <summary>
    ''' Returns the form to add mode with empty inputs and no picture, and clears any cancel left by
    ''' validation.
    ''' </summary>
    Private Sub ResetKomponenDenah()
        txtDenah.Text = ""
        txtPathDenah.Text = ""
        picDenah.Image = Nothing

        objCancel.Cancel = False
        DapatEditDenah(False)
    End Sub

    Private Sub TampilkanDenah()
        Try
            ' IdProperti in the criteria takes mID as a string.
            Dim objCriteria As DenahList.CriteriaInfo = DenahList.CriteriaInfo.NewCriteriaInfo
            objCriteria.IdProperti = CStr(mID)
            objDenahList = DenahList.GetDenahList(objCriteria)
            ' The old position may lie past the end of the new list.
            bsDenah.Position = 0
            bsDenah.DataSource = objDenahList
            grdDenah.DataSource = bsDenah
        Catch ex As Exception
            ' On failure the grid keeps its previous binding.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanDenah")
        End Try
    End Sub

    ''' <summary>
    ''' True switches to edit mode (save and delete on, add off) unless the user is in group 3;
    ''' False switches back to add mode. The last check keeps add off for group 3 either way, so
    ''' group 3 with False ends with all three off.
    ''' </summary>
    Private Sub DapatEditDenah(ByVal objStatus As Boolean)
        If objStatus Then
            If objUser.IdKelompokUser <> 3 Then
                tipDenah.Items("tipSimpan").Enabled = True
                tipDenah.Items("tipHapus").Enabled = True
                tipDenah.Items("tipTambah").Enabled = False
            End If
        Else
            tipDenah.Items("tipSimpan").Enabled = False
            tipDenah.Items("tipHapus").Enabled = False
            tipDenah.Items("tipTambah").Enabled = True
        End If

        If objUser.IdKelompokUser = 3 Then
            tipDenah.Items("tipTambah").Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The record is saved before its image is copied, so a failed save skips the copy and shows
    ''' the error instead.
    ''' </summary>
    Private Sub TambahDenah()
        Try
            objDenah = Velberex.Realestate.Win.Lib.Denah.NewDenah
            With objDenah
                .Nama = txtDenah.Text
                .Path = txtPathDenah.Text
                .IdProperti = CInt(mID)
                .Save()

                AddDenah()

                TampilkanDenah()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strDenah)
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Method in TambahDenah")
        End Try
    End Sub

    Private Sub SimpanDenah()
        Try
            With objDenah
                .Nama = txtDenah.Text
                .Path = txtPathDenah.Text
            End With

            ' The clone is saved and the returned object kept, so if Save throws, objDenah still
            ' holds the unsaved edits; True is the CSLA force-update flag.
            Dim objDenahClone As Velberex.Realestate.Win.Lib.Denah = objDenah.Clone
            objDenah = objDenahClone.Save(True)

            ' Copies a newly picked image; when the dialog still points at the stored copy nothing
            ' is copied.
            AddDenah()

            TampilkanDenah()
            MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strDenah)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method SimpanDenah")
        End Try
    End Sub

    Private Sub HapusDenah()
        Try
            Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strDenah)
            If result = MsgBoxResult.Yes Then
                ' Deletes by the id of the first selected row; with no row selected the index
                ' fails and the error message is shown.
                Velberex.Realestate.Win.Lib.Denah.DeleteDenah(CInt(grdDenah.SelectedRows(0).Cells("id").Value))

                TampilkanDenah()
                MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strDenah)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method HapusDenah")
        End Try
    End Sub

    Private Sub AddDenah()
        ' The folder is created on first use.
        If Not Directory.Exists(Application.StartupPath + "\denah\") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath + "\denah\")
        End If

        ' The copy, under the name in txtPathDenah, is skipped only when the dialog already points
        ' at that stored copy in the denah folder, as set on double-click. File.Copy will not
        ' overwrite, so any same-named file is deleted first.
        If opDlgDenah.FileName <> Application.StartupPath + "/denah/" + txtPathDenah.Text Then
            If File.Exists(Application.StartupPath + "\denah\" + txtPathDenah.Text) Then
                File.Delete(Application.StartupPath + "\denah\" + txtPathDenah.Text)
            End If

            File.Copy(opDlgDenah.FileName, Application.StartupPath + "\denah\" + txtPathDenah.Text)
            tipTampilkanGambar.Enabled = True
        Else
            tipTampilkanGambar.Enabled = False
        End If
    End Sub

    Private Sub grdDenah_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDenah.DoubleClick
        Try
            If grdDenah.Rows.Count > 0 Then
                ' The Rows.Count check above keeps an empty grid from reaching this lookup.
                objDenah = Velberex.Realestate.Win.Lib.Denah.GetDenah(grdDenah.SelectedRows(0).Cells("id").Value)
                With objDenah
                    ' The previous row's file is cleared first, so a row without one shows none.
                    txtPathDenah.Text = ""
                    picDenah.Image = Nothing
                    opDlgDenah.FileName = ""
                    If .Path <> String.Empty Then
                        If File.Exists(Application.StartupPath + "\denah\" + .Path) Then
                            picDenah.Image = Image.FromFile(Application.StartupPath + "/denah/" + .Path)
                            txtPathDenah.Text = .Path
                            ' Pointing the dialog at the stored copy tells AddDenah not to copy
                            ' the file again when this record is saved.
                            opDlgDenah.FileName = Application.StartupPath + "/denah/" + .Path
                            tipTampilkanGambar.Enabled = True
                        Else
                            tipTampilkanGambar.Enabled = False
                        End If
                    Else
                        tipTampilkanGambar.Enabled = False
                    End If

                    txtDenah.Text = .Nama

                    ' Edit mode enables Save and Delete for this record.
                    DapatEditDenah(True)
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method iggrdDenah_DoubleClickRow")
        End Try
    End Sub

    ''' <summary>
    ''' Both checks always run, so each empty input gets its own error marker; Cancel ends True if
    ''' either failed.
    ''' </summary>
    Private Sub ValidasiDenah()
        objCancel.Cancel = False

        ValidasiNamaDenah()
        ValidasiPathDenah()
    End Sub

    Private Sub ValidasiNamaDenah()
        If txtDenah.Text = "" Then
            ' The marker is cleared again once the field is filled and validation runs.
            errDenah.SetError(txtDenah, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errDenah.SetError(txtDenah, "")
        End If
    End Sub

    Private Sub ValidasiPathDenah()
        If txtPathDenah.Text = "" Then
            ' The path error is shown on the browse button, which is what fills the path box.
            errDenah.SetError(btnDenah, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errDenah.SetError(btnDenah, "")
        End If
    End Sub

        Private Sub btnDenah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDenah.Click
            Try
                ' The dialog result is not read; the FileName test below decides whether a file is
                ' used.
                opDlgDenah.ShowDialog()
                If opDlgDenah.FileName <> String.Empty Then
                    If File.Exists(opDlgDenah.FileName) Then
                        ' Only the bare file name is stored, with a unique prefix when the denah
                        ' folder already holds a file of that name, so each record keeps its own.
                        txtPathDenah.Text = If(File.Exists(Application.StartupPath + "\denah\" + opDlgDenah.SafeFileName), Guid.NewGuid.ToString("N") + "_", "") + opDlgDenah.SafeFileName
                        ' A copy is shown, so the picked file is not kept open.
                        Using img As Image = Image.FromFile(opDlgDenah.FileName)
                            picDenah.Image = New Bitmap(img)
                        End Using
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method igbtnGambarExtended_Click")
            End Try
        End Sub

    End Class
