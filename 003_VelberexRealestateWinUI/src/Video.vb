' Lists the videos attached to one property, identified by the id given to the constructor, and
' lets the user add, edit and delete them while copying each chosen file into a video folder under
' the startup path. Double-clicking a grid row loads that record into objVideo and the inputs and
' switches the toolbar to edit mode; Tambah, Simpan and Hapus then act on that state and reload
' the grid through TampilkanVideo. Validation sets the shared objCancel flag, which the add and
' save handlers check before writing anything. For users whose group id is 3, the add, save and
' delete buttons stay disabled.
Imports System.IO

Imports Velberex.Realestate.Win.Lib

Public Class Video
    Private objVideoList As VideoList
    ''' <summary>
    ''' Either the record loaded by a grid double-click or the one TambahVideo created. SimpanVideo
    ''' edits it in place, so saving relies on a row having been double-clicked first.
    ''' </summary>
    Private objVideo As Velberex.Realestate.Win.Lib.Video
    ''' <summary>
    ''' Shared validation result: ValidasiVideo clears it, each field check may set it, and the
    ''' handlers read it afterwards.
    ''' </summary>
    Private objCancel As New ComponentModel.CancelEventArgs
    ''' <summary>
    ''' Replaced in the constructor by the user loaded from idUser, whose group id drives the
    ''' toolbar rules.
    ''' </summary>
    Private objUser As [Lib].User = [Lib].User.NewUser
    ''' <summary>
    ''' The property id: passed as a string to the list criteria and as CInt to new records.
    ''' </summary>
    Private mID As Long

#Region "Event"

    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        ValidasiVideo()
        If Not objCancel.Cancel = True Then
            TambahVideo()
            ResetKomponenVideo()
            TampilkanVideo()
        End If
    End Sub

    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        ValidasiVideo()
        If Not objCancel.Cancel = True Then
            SimpanVideo()
            ResetKomponenVideo()
            TampilkanVideo()
            DapatEditVideo(False)
        End If
    End Sub

    ''' <summary>
    ''' Delete runs without validation. The confirmation happens inside HapusVideo, so the reset and
    ''' reload below run even when the user answers No.
    ''' </summary>
    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        HapusVideo()
        ResetKomponenVideo()
        DapatEditVideo(False)
        TampilkanVideo()
    End Sub

    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponenVideo()
        DapatEditVideo(False)
    End Sub

#End Region

#Region "Method"

    Public Sub New(ByVal id As Long, ByVal idUser As Long)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID = id

        objUser = [Lib].User.GetUser(idUser)

        ' Group 3 loses add, save and delete from the start. DapatEditVideo only ever turns Simpan
        ' and Hapus back on for other groups.
        Select Case objUser.IdKelompokUser
            Case 3
                tipVideo.Items("tipTambah").Enabled = False
                tipVideo.Items("tipSimpan").Enabled = False
                tipVideo.Items("tipHapus").Enabled = False
        End Select

        TampilkanVideo()
    End Sub

    ''' <summary>
    ''' Returns the form to add mode with empty inputs and no player source.
    ''' </summary>
    Private Sub ResetKomponenVideo()
        txtNama.Text = ""
        txtPath.Text = ""
        wmpVideo.URL = Nothing

        objCancel.Cancel = False
        DapatEditVideo(False)
    End Sub

    Private Sub TampilkanVideo()
        Try
            Dim objCriteria As VideoList.CriteriaInfo = VideoList.CriteriaInfo.NewCriteriaInfo

            ' The criteria field takes a string, so for example an mID of 42 becomes "42".
            objCriteria.IdProperti = CStr(mID)

            objVideoList = VideoList.GetVideoList(objCriteria)
            ' The old position may lie past the end of the new list.
            bsVideo.Position = 0
            bsVideo.DataSource = objVideoList
            grdVideo.DataSource = bsVideo
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanVideo")
        End Try
    End Sub

    ''' <summary>
    ''' True means edit mode: Simpan and Hapus on, Tambah off. False means add mode: the reverse.
    ''' Group 3 skips the True branch, so its buttons keep the disabled state set in the
    ''' constructor.
    ''' </summary>
    Private Sub DapatEditVideo(ByVal objStatus As Boolean)
        If objStatus Then
            If objUser.IdKelompokUser <> 3 Then
                tipVideo.Items("tipSimpan").Enabled = True
                tipVideo.Items("tipHapus").Enabled = True
                tipVideo.Items("tipTambah").Enabled = False
            End If
        Else
            tipVideo.Items("tipSimpan").Enabled = False
            tipVideo.Items("tipHapus").Enabled = False
            tipVideo.Items("tipTambah").Enabled = True
        End If

        ' Runs after either branch, so it also undoes the False branch's Tambah = True for group
        ' 3.
        If objUser.IdKelompokUser = 3 Then
            tipVideo.Items("tipTambah").Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The record is saved before the file is copied. If the copy throws, the catch shows the
    ''' message and the saved record stays in the list.
    ''' </summary>
    Private Sub TambahVideo()
        Try
            objVideo = Velberex.Realestate.Win.Lib.Video.NewVideo()
            With objVideo
                .Nama = txtNama.Text
                .Path = txtPath.Text
                ' A mID above the Int32 range makes CInt throw, which the catch below reports.
                .IdProperti = CInt(mID)

                .Save()

                'simpan file
                AddVideo()
                TampilkanVideo()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.msgboxAdd)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Method in TambahVideo")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the record loaded by the last double-click and copies the file again when the user
    ''' picked a different one.
    ''' </summary>
    Private Sub SimpanVideo()
        Try
            With objVideo
                .Nama = txtNama.Text
                .Path = txtPath.Text
            End With

            ' The clone is what gets saved. objVideo is reassigned to the object Save returns only
            ' when Save completes without throwing.
            Dim objVideoClone As Velberex.Realestate.Win.Lib.Video = objVideo.Clone
            objVideo = objVideoClone.Save(True)

            AddVideo()
            TampilkanVideo()
            MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.msgboxUpdate)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method SimpanVideo")
        End Try
    End Sub

    Private Sub HapusVideo()
        Try
            Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strVideo)
            If result = MsgBoxResult.Yes Then
                ' The id is read from the first selected row. With no selection, SelectedRows(0)
                ' throws and the catch shows the message.
                Velberex.Realestate.Win.Lib.Video.DeleteVideo(CInt(Me.grdVideo.SelectedRows(0).Cells("id").Value))
                TampilkanVideo()
                MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strVideo)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method HapusVideo")
        End Try
    End Sub

#End Region

#Region "Helper"

    ''' <summary>
    ''' Copies the file last chosen in opDlgVideo into the video folder under the name held in
    ''' txtPath, creating the folder on first use.
    ''' </summary>
    Private Sub AddVideo()
        If Not (Directory.Exists(Application.StartupPath & "\video\")) Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\video\")
        End If

        ' The copy, under the name in txtPath, is skipped when the chosen file already is that file
        ' in the video folder. Otherwise any older file with the same name is deleted first,
        ' because File.Copy without overwrite throws when the target exists.
        If Not (opDlgVideo.FileName = Application.StartupPath & "/video/" & txtPath.Text) Then
            If (File.Exists(Application.StartupPath & "\video\" & txtPath.Text)) Then
                File.Delete(Application.StartupPath & "\video\" & txtPath.Text)
            End If
            ' The source is the dialog's current FileName: either a file the user just picked, or
            ' the folder path set by a double-click.
            File.Copy(opDlgVideo.FileName, Application.StartupPath & "\video\" & txtPath.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected video into the inputs and the player, then enables Simpan and Hapus.
    ''' </summary>
    Private Sub grdVideo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdVideo.DoubleClick
        Try
            If grdVideo.Rows.Count > 0 Then
                ' The id comes from a column hidden in Video_Load but still present in the grid.
                objVideo = Velberex.Realestate.Win.Lib.Video.GetVideo(grdVideo.SelectedRows(0).Cells("id").Value)

                With objVideo
                    ' txtPath, the player and the dialog are cleared first, so they stay empty when
                    ' the file is missing from the video folder.
                    txtPath.Text = ""
                    wmpVideo.URL = Nothing
                    opDlgVideo.FileName = ""
                    ' An empty Path is skipped before File.Exists, so a record without a file only
                    ' fills the name.
                    If Not (.Path = String.Empty) AndAlso File.Exists(Application.StartupPath & "\video\" & .Path) Then
                        wmpVideo.URL = Application.StartupPath & "/video/" & .Path
                        txtPath.Text = .Path
                        opDlgVideo.FileName = Application.StartupPath & "/video/" & .Path
                    End If

                    txtNama.Text = .Nama

                    DapatEditVideo(True)
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method grdVideo_DoubleClickRow")
        End Try
    End Sub

    ''' <summary>
    ''' Both checks always run, so the error icons on both fields update in a single pass.
    ''' </summary>
    Private Sub ValidasiVideo()
        objCancel.Cancel = False

        ValidasiNamaVideo()

        ValidasiPathVideo()
    End Sub

    Private Sub ValidasiNamaVideo()
        If txtNama.Text = "" Then
            errVideo.SetError(txtNama, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errVideo.SetError(txtNama, "")
        End If
    End Sub

    ''' <summary>
    ''' The error icon sits on btnVideo because txtPath is filled only through that button's dialog.
    ''' </summary>
    Private Sub ValidasiPathVideo()
        If txtPath.Text = "" Then
            errVideo.SetError(btnVideo, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errVideo.SetError(btnVideo, "")
        End If
    End Sub

    Private Sub btnVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideo.Click
        Try
            opDlgVideo.ShowDialog()

            If Not (opDlgVideo.FileName = String.Empty) Then
                If (File.Exists(opDlgVideo.FileName)) Then
                    ' Only the bare file name is stored as Path, with a unique prefix when the
                    ' video folder already holds a file of that name; every later lookup prefixes
                    ' it with the video folder.
                    txtPath.Text = If(File.Exists(Application.StartupPath & "\video\" & opDlgVideo.SafeFileName), Guid.NewGuid.ToString("N") & "_", "") & opDlgVideo.SafeFileName
                    ' The preview plays from the original location; the copy into the video folder
                    ' happens only on add or save.
                    wmpVideo.URL = opDlgVideo.FileName
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method igbtnVideoExtended_Click")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Applies the resource texts to the toolbar and labels, then hides the grid columns that users
    ''' do not need to read.
    ''' </summary>
    Private Sub Video_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With tipVideo
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
        End With

        lblNama.Text = My.Resources.strNama
        lblLokasi.Text = My.Resources.strVideo

        With grdVideo
            .Columns("Nama").HeaderText = My.Resources.strVideo
            .Columns("Id").Visible = False
            .Columns("IdProperti").Visible = False
            .Columns("Path").Visible = False
        End With
    End Sub
End Class
