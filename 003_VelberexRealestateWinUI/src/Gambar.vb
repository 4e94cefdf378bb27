' Lets the user list, add, edit and delete the pictures attached to one property record, whose id
' is held in mID, with each picture file copied into an img folder under the application's startup
' path. The constructor loads the user and the list, Load swaps designer texts for resource
' strings, and TampilkanGambar rebinds the grid after each change. Double-clicking a row loads it
' into objGambar and the editor. The toolbar handlers then validate through objCancel, write
' through the Lib business objects, copy the file with AddImage and reset the editor.
' DapatEditGambar switches the toolbar between add mode and edit mode, and users of group 3 are
' kept from changing anything.
Imports Velberex.Realestate.Win.Lib
Imports System.ComponentModel

Public Class Gambar

    ''' <summary>
    ''' Current picture list for mID; replaced on every TampilkanGambar call and shown through
    ''' bsGambar.
    ''' </summary>
    Private objGambarList As GambarList

    ''' <summary>
    ''' Record being added or edited: set by TambahGambar and grdGambar_DoubleClick, and replaced by
    ''' the object that Save returns in SimpanGambar.
    ''' </summary>
    Private objGambar As [Lib].Gambar

    ''' <summary>
    ''' Shared validation flag. ValidasiGambar clears it, either field check may set it, and the add
    ''' and save handlers stop when it is set; it is never raised as an event.
    ''' </summary>
    Private objCancel As New CancelEventArgs

    ''' <summary>
    ''' Loaded once in the constructor; its IdKelompokUser decides which toolbar buttons may be
    ''' enabled.
    ''' </summary>
    Private objUser As [Lib].User

    ''' <summary>
    ''' Id of the property whose pictures this form shows; the list is filtered by it and every new
    ''' record gets it as IdProperti.
    ''' </summary>
    Private mID As Long

    Private Sub tipTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        ' Validation runs first so an empty name or file never reaches the data layer.
        ValidasiGambar()

        If objCancel.Cancel Then
            Exit Sub
        Else
            TambahGambar()
            ResetKomponenGambar()
            TampilkanGambar()
        End If
    End Sub

    Private Sub tipSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        ValidasiGambar()

        If objCancel.Cancel Then
            Exit Sub
        Else
            ' SimpanGambar works on the record loaded by a grid double-click, the only place that
            ' turns on edit mode and with it this button.
            SimpanGambar()
            ResetKomponenGambar()
            TampilkanGambar()
            DapatEditGambar(False)
        End If
    End Sub

    Private Sub tipHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        ' The record removed is taken from the grid's current selection.
        HapusGambar()
        ResetKomponenGambar()
        DapatEditGambar(False)
        TampilkanGambar()
    End Sub

    Private Sub tipReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponenGambar()
        DapatEditGambar(False)
    End Sub

    Private Sub tipTampilkanGambar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanGambar.Click
        ' Shows the current picture at its natural size in a modal window.
        Dim frm As New FrmContainer()
        Dim pnl As New Panel()
        Dim pic As New PictureBox()

        pic.Image = picGambar.Image
        pic.SizeMode = PictureBoxSizeMode.AutoSize

        ' Place the image in the center of the form.
        If (pic.Height < frm.Height) And (pic.Width < frm.Width) Then
            ' For example, a 200x100 image on a 600x400 form gets Top 150 and Left 200. An image
            ' larger in either direction stays at 0,0, so scrolling starts from the top left
            ' corner.
            pic.Top = (frm.Height - pic.Height) / 2
            pic.Left = (frm.Width - pic.Width) / 2
        End If

        pnl.Controls.Add(pic)
        ' AutoScroll lets an image larger than the form be scrolled instead of cut off.
        pnl.AutoScroll = True
        frm.Controls.Add(pnl)
        pnl.Dock = DockStyle.Fill

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears the editor fields and picture, clears the validation flag, returns to add mode and
    ''' reloads the list.
    ''' </summary>
    Private Sub ResetKomponenGambar()
        txtNama.Text = ""
        txtPath.Text = ""
        picGambar.Image = Nothing

        objCancel.Cancel = False

        DapatEditGambar(False)

        TampilkanGambar()
    End Sub

    Private Sub TampilkanGambar()
        Try
            ' The list is read again from the data layer each time, so the grid shows the result
            ' of the last add, save or delete; errors are shown in a message box, not thrown.
            Dim objCriteria = GambarList.CriteriaInfo.NewCriteriaInfo

            objCriteria.IdProperti = mID

            objGambarList = GambarList.GetGambarList(objCriteria)

            ' The old position may lie past the end of the new list.
            bsGambar.Position = 0
            bsGambar.DataSource = objGambarList
            grdGambar.DataSource = bsGambar

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanGambar")
        End Try
    End Sub

    ''' <summary>
    ''' True means a record is loaded: Save and Delete on, Add off. False is add mode. For group 3
    ''' the True branch changes nothing and Add is forced off at the end, so after the constructor
    ''' all three stay off in either mode.
    ''' </summary>
    Private Sub DapatEditGambar(ByVal objStatus As Boolean)
        If objStatus = True Then
            If objUser.IdKelompokUser <> 3 Then
                tipGambar.Items("tipSimpan").Enabled = True
                tipGambar.Items("tipHapus").Enabled = True
                tipGambar.Items("tipTambah").Enabled = False
            End If
        Else
            tipGambar.Items("tipSimpan").Enabled = False
            tipGambar.Items("tipHapus").Enabled = False
            tipGambar.Items("tipTambah").Enabled = True
        End If

        ' Runs after either branch so the False branch cannot leave Add enabled for group 3.
        If objUser.IdKelompokUser = 3 Then
            tipGambar.Items("tipTambah").Enabled = False
        End If
    End Sub

    Private Sub TambahGambar()
        Try
            ' Creates a new record from the editor fields and saves it at once.
            objGambar = [Lib].Gambar.NewGambar

            With objGambar
                .Nama = txtNama.Text
                .Path = txtPath.Text
                .IdProperti = mID
                ' The record is saved before AddImage copies the file; an exception in either step
                ' ends in the message box below.
                .Save()

                AddImage()

                TampilkanGambar()

                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strGambar)
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Method in TambahGambar")
        End Try
    End Sub

    Private Sub SimpanGambar()
        Try
            ' Applies the editor fields to the record loaded by the last grid double-click.
            With objGambar
                .Nama = txtNama.Text
                .Path = txtPath.Text
            End With

            ' Save runs on a clone and its result becomes objGambar, so objGambar is only replaced
            ' when Save returns.
            Dim objGambarClone = objGambar.Clone

            objGambar = objGambarClone.Save(True)

            AddImage()

            TampilkanGambar()

            MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strGambar)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method SimpanGambar")
        End Try
    End Sub

    Private Sub HapusGambar()
        Try
            ' Nothing is deleted unless the user answers Yes.
            Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strGambar)

            If result = MsgBoxResult.Yes Then
                ' The id comes from the hidden id column of the first selected row; with no row
                ' selected this throws and the catch shows the message.
                [Lib].Gambar.DeleteGambar(grdGambar.SelectedRows(0).Cells("id").Value)

                TampilkanGambar()

                MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.msgboxDelete)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method HapusGambar")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the picked file into img under the name in txtPath, unless the dialog's FileName
    ''' already points at that target, which grdGambar_DoubleClick sets up for a picture that was
    ''' not changed.
    ''' </summary>
    Private Sub AddImage()
        ' Creates the img folder on first use so the copy below has a target folder.
        If System.IO.Directory.Exists(Application.StartupPath & "\img\") = False Then
            System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\img\")
        End If

        If opDlgGambar.FileName <> Application.StartupPath & "/img/" & txtPath.Text Then
            ' File.Copy without overwrite throws when the target exists, so any same-named file is
            ' removed first. btnGambar_Click gives a picked file a name no other file in img has, so
            ' the picture of another record is never replaced.
            If System.IO.File.Exists(Application.StartupPath & "\img\" & txtPath.Text) = True Then
                System.IO.File.Delete(Application.StartupPath & "\img\" & txtPath.Text)
            End If

            System.IO.File.Copy(opDlgGambar.FileName, Application.StartupPath & "\img\" & txtPath.Text)
            tipTampilkanGambar.Enabled = True
        Else
            ' Picture unchanged: no copy is made and the zoom button is turned off.
            tipTampilkanGambar.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Takes the property id and the user id; the user must be loaded before the button rules
    ''' below, which read its group.
    ''' </summary>
    Public Sub New(ByVal id As Long, ByVal idUser As Long)
        Dim objCriteria As GambarList.CriteriaInfo

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID = id

        objCriteria = GambarList.CriteriaInfo.NewCriteriaInfo()
        objCriteria.IdProperti = mID

        objGambarList = GambarList.GetGambarList(objCriteria)

        objUser = [Lib].User.GetUser(idUser)

        'validasi user sebagai customer(3)
        Select Case objUser.IdKelompokUser
            ' These are set once here. Later DapatEditGambar calls keep Add, Save and Delete off
            ' for group 3, but a double-click on a row with a file can turn the zoom button back
            ' on.
            Case 3
                tipGambar.Items("tipTambah").Enabled = False
                tipGambar.Items("tipSimpan").Enabled = False
                tipGambar.Items("tipHapus").Enabled = False
                tipTampilkanGambar.Enabled = False
        End Select

        TampilkanGambar()
    End Sub

    Private Sub grdGambar_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGambar.DoubleClick
        Try
            ' Guards against an empty grid; the record is then read again from the data layer by
            ' id rather than taken from the bound row.
            If grdGambar.Rows.Count > 0 Then
                objGambar = [Lib].Gambar. _
                    GetGambar(grdGambar.SelectedRows(0).Cells("id").Value)

                With objGambar
                    ' The previous row's file is cleared first. With no Path, or no file in img,
                    ' nothing is loaded and zoom is off. The name is still shown and editing is
                    ' still enabled.
                    txtPath.Text = ""
                    picGambar.Image = Nothing
                    opDlgGambar.FileName = ""
                    If .Path <> String.Empty Then
                        If System.IO.File.Exists(Application.StartupPath & "\img\" & .Path) Then
                            picGambar.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/" & .Path)
                            txtPath.Text = .Path
                            ' Setting FileName to the img copy makes AddImage treat a
                            ' later save as "file unchanged".
                            opDlgGambar.FileName = Application.StartupPath & "/img/" & .Path
                            tipTampilkanGambar.Enabled = True
                        Else
                            tipTampilkanGambar.Enabled = False
                        End If
                    Else
                        tipTampilkanGambar.Enabled = False
                    End If

                    txtNama.Text = .Nama
                    ' The only call that turns on edit mode.
                    DapatEditGambar(True)
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method iggrdGambar_DoubleClickRow")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the flag, then runs both checks so both error icons can show at once.
    ''' </summary>
    Private Sub ValidasiGambar()
        objCancel.Cancel = False

        ValidasiNamaGambar()
        ValidasiPathGambar()
    End Sub

    Private Sub ValidasiNamaGambar()
        ' Only an exactly empty name fails; a name of spaces passes.
        If txtNama.Text = "" Then
            errGambar.SetError(txtNama, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errGambar.SetError(txtNama, "")
        End If
    End Sub

    Private Sub ValidasiPathGambar()
        If txtPath.Text = "" Then
            ' The error is shown beside the browse button, where the path is chosen, rather than
            ' beside the path box.
            errGambar.SetError(btnGambar, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errGambar.SetError(btnGambar, "")
        End If
    End Sub

    ''' <summary>
    ''' Picks a file, previews it and fills txtPath with the target name; nothing is copied until
    ''' Add or Save calls AddImage.
    ''' </summary>
    Private Sub btnGambar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGambar.Click
        Try
            opDlgGambar.ShowDialog()
            ' The result of ShowDialog is not checked; these two tests decide whether a usable
            ' file was chosen.
            If opDlgGambar.FileName <> String.Empty Then
                If System.IO.File.Exists(opDlgGambar.FileName) Then
                    ' Only the file name is stored in Path. For example, picking
                    ' C:\Photos\front.jpg stores "front.jpg", and the copy becomes
                    ' StartupPath\img\front.jpg. When img already holds a file of that name,
                    ' the name gets a unique prefix.
                    txtPath.Text = If(System.IO.File.Exists(Application.StartupPath & "\img\" & opDlgGambar.SafeFileName), Guid.NewGuid.ToString("N") & "_", "") & opDlgGambar.SafeFileName
                    ' The preview is read from the original location, not from img. With the
                    ' prefix, front.jpg becomes 32 hex digits, an underscore and front.jpg.
                    picGambar.Image = System.Drawing.Image.FromFile(opDlgGambar.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method igbtnGambarExtended_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the designer texts of the toolbar, labels and grid with resource strings.
    ''' </summary>
    Private Sub Gambar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'menggantikan text tooltip
        With tipGambar
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTampilkanGambar").Text = My.Resources.btnTampilkanGambar
        End With

        'menggantikan text label
        lblNama.Text = My.Resources.strNama
        lblGambar.Text = My.Resources.strGambar

        'menggantikan text header gird
        grdGambar.Columns("Nama").HeaderText = My.Resources.strGambar
        ' Hidden columns still carry their values, so the id lookups in the double-click and
        ' delete code keep working.
        grdGambar.Columns("Id").Visible = False
        grdGambar.Columns("Path").Visible = False
        grdGambar.Columns("IdProperti").Visible = False
    End Sub


End Class
