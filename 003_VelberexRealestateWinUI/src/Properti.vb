' Edits one property listing: it binds eight lookup combo boxes, fills the fields from a stored
' [Lib].Properti in edit mode or leaves them blank in add mode, and writes them back on add or
' save. The constructor picks the mode and binds the lists before Load runs, so Load can select
' the stored ids. Every add or save first runs Validasi, which sets or clears an error icon per
' field and leaves the verdict in objCancel. Only then do TambahData or Simpan copy the controls
' into objProperti, save it and hand the picked image to AddImage. The image name passes through
' txtGambar, opDlgGambar.FileName and the img folder under StartupPath.
Imports System.ComponentModel

Public Class Properti

#Region " Private Fields "

    ''' <summary>
    ''' Lookup lists fetched by the Display methods; each one backs a BindingSource that feeds the
    ''' matching combo box.
    ''' </summary>
    Private objDaerahList As [Lib].DaerahList
    Private objTipeList As [Lib].TipeList
    Private objTransaksiList As [Lib].TransaksiList
    Private objSertifikatList As [Lib].SertifikatList
    Private objHadapList As [Lib].HadapList
    Private objStatusList As [Lib].StatusList
    Private objKontakList As [Lib].KontakList
    Private objListrikList As [Lib].ListrikList

    ''' <summary>
    ''' The record being edited: Nothing in add mode until TambahData saves one, then the object
    ''' returned by the latest Save.
    ''' </summary>
    Private objProperti As [Lib].Properti
    ''' <summary>
    ''' Pass/fail flag shared by one validation run. Validasi clears it, and any check that fails
    ''' sets it. No single check ever clears it again.
    ''' </summary>
    Private objCancel As New ComponentModel.CancelEventArgs

    ''' <summary>
    ''' Loaded by either constructor; its IdKelompokUser decides which toolbar buttons stay enabled.
    ''' </summary>
    Private objUser As [Lib].User

#End Region

#Region " Toolstrip "

    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Validasi()
        ' Once validation passes and the record is stored, the toolbar switches to edit mode. Tambah
        ' is hidden, and Simpan and Hapus then act on objProperti.
        If objCancel.Cancel = False Then
            TambahData()
            ' TambahData shows its own errors, so a failed insert leaves objProperti Nothing or
            ' still new, and the toolbar stays in add mode.
            If objProperti Is Nothing OrElse objProperti.IsNew Then Exit Sub
            tipTambah.Visible = False
            tipSimpan.Visible = True
            tipHapus.Visible = True
        End If
    End Sub

    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
        Validasi()
        ' Simpan runs only after Validasi passes, so its casts receive non-empty numeric text.
        If objCancel.Cancel = False Then
            Simpan()
        End If
    End Sub

    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        Hapus()
    End Sub

    ''' <summary>
    ''' Opens the current picture at full size in a new modal FrmContainer, inside a scrolling panel
    ''' that fills it.
    ''' </summary>
    Private Sub tipTampilkanGambar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanGambar.Click

        Dim pnl As Panel
        Dim pic As PictureBox
        Dim frm As New FrmContainer

        'tambah panel
        pnl = New Panel
        pic = New PictureBox
        pic.Image = picProperti.Image
        ' AutoSize resizes the PictureBox to the image before the size test. Centering happens
        ' only when the image is smaller than the form in both directions; otherwise it stays at
        ' 0,0 and AutoScroll lets the user scroll. Example: form 800x600 and image 400x300 give
        ' Top (600-300)/2 = 150 and Left (800-400)/2 = 200; a gap of 301 gives 150.5, which CInt
        ' rounds to even, 150.
        pic.SizeMode = PictureBoxSizeMode.AutoSize
        If pic.Height < frm.Height And pic.Width < frm.Width Then
            pic.Top = CInt((frm.Height - pic.Height) / 2)
            pic.Left = CInt((frm.Width - pic.Width) / 2)
        End If

        pnl.Controls.Add(pic)
        pnl.AutoScroll = True
        frm.Controls.Add(pnl)

        ' Dock is set after the panel joins the form, so it fills the form's client area;
        ' ShowDialog blocks until that window closes.
        pnl.Dock = DockStyle.Fill
        frm.ShowDialog()

    End Sub

#End Region

#Region " Add / Save / Delete "

    ''' <summary>
    ''' Builds a new record from the controls and inserts it; Validasi must have passed first, since
    ''' the casts below assume non-empty numeric text.
    ''' </summary>
    Private Sub TambahData()
        Try
            objProperti = objProperti.NewProperti
            With objProperti
                .Lokasi = txtLokasi.Text
                ' SelectedValue is the id of the bound list item; when no item is selected it is
                ' Nothing and CType gives 0.
                .IdDaerah = CType(cboDaerah.SelectedValue, Integer)
                .IdTipe = CType(cboTipe.SelectedValue, Integer)
                .IdTransaksi = CType(cboTransaksi.SelectedValue, Integer)
                ' CType rounds text that IsNumeric accepted, half to even: "12.5" becomes 12 and
                ' "13.5" becomes 14. Text beyond the target range, such as a telephone number
                ' above 2,147,483,647 for TLP, raises an OverflowException that the Catch shows,
                ' and nothing is saved.
                .Harga = CType(txtHarga.Text, Long)
                .IdSertifikat = CType(cboSertifikat.SelectedValue, Integer)
                .LT = CType(txtLuasTanah.Text, Integer)
                .LB = CType(txtLuasBangunan.Text, Integer)
                .TLP = CType(txtTelepon.Text, Integer)
                .KT = CType(txtKamarTidur.Text, Integer)
                .KM = CType(txtKamarMandi.Text, Integer)
                .IdListrik = CType(cboListrik.SelectedValue, Integer)
                .IdHadap = CType(cboHadap.SelectedValue, Integer)
                .IdStatus = CType(cboStatus.SelectedValue, Integer)
                .IdKontak = CType(cboKontak.SelectedValue, Integer)
                .Gambar = txtGambar.Text
                .Deskripsi = txtDeskripsi.Text
                .CreatedOn = Now()
                .LastUpdate = Now()
                .Saleable = chkSaleable.Checked


                ' AddImage runs only after Save returns without an exception, so a failed insert
                ' copies no image, and objProperti stays new. The saved object replaces it.
                objProperti = .Save()
                AddImage()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strProperti)
            End With
        Catch ex As Exception
            ' If only AddImage throws, the record is already saved and objProperti already holds
            ' the saved object.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TambahData")
        End Try
    End Sub

    ''' <summary>
    ''' Sets localized captions, then in edit mode copies objProperti into the controls. It runs
    ''' after the constructor has bound the combo boxes, which lets SelectedValue find the stored
    ''' ids.
    ''' </summary>
    Private Sub Properti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tipTambah.Text = My.Resources.btnTambah
            tipSimpan.Text = My.Resources.btnSimpan
            tipHapus.Text = My.Resources.btnHapus
            tipTampilkanGambar.Text = My.Resources.btnTampilkanGambar
            With Me

                .lblLokasi.Text = My.Resources.strLokasi
                .lblDaerah.Text = My.Resources.strDaerah
                ' Some labels serve two fields, so their captions join two resource strings with
                ' "/ ".
                .lblTipe.Text = My.Resources.strTipe + "/ " + My.Resources.strSertifikat
                .lblTransaksi.Text = My.Resources.strTransaksi
                .lblHarga.Text = My.Resources.strHarga
                .lblLuasTanah.Text = My.Resources.strLuasTanah + "/ " + My.Resources.strLuasBangunan
                .lblKamarTidur.Text = My.Resources.strKamarTidur + "/ " + My.Resources.strKamarMandi
                .lblTelepon.Text = My.Resources.strTelepon + "/ " + My.Resources.strListrik
                .lblHadap.Text = My.Resources.strHadap
                .lblStatus.Text = My.Resources.strStatus
                .lblKontak.Text = My.Resources.strKontak
                .lblGambar.Text = My.Resources.strGambar
                .lblDeskripsi.Text = My.Resources.strDeskripsi
                .chkSaleable.Text = My.Resources.strSpecial

            End With

            ' objProperti is Nothing in add mode, which leaves the controls blank.
            If Not objProperti Is Nothing Then
                With objProperti
                    txtLokasi.Text = .Lokasi
                    cboDaerah.SelectedValue = CLng(.IdDaerah)
                    cboTipe.SelectedValue = CLng(.IdTipe)
                    cboTransaksi.SelectedValue = CLng(.IdTransaksi)
                    txtHarga.Text = .Harga
                    cboSertifikat.SelectedValue = CLng(.IdSertifikat)
                    txtLuasBangunan.Text = .LB
                    txtLuasTanah.Text = .LT
                    txtTelepon.Text = .TLP
                    txtKamarTidur.Text = .KT
                    txtKamarMandi.Text = .KM
                    cboListrik.SelectedValue = CLng(.IdListrik)
                    cboStatus.SelectedValue = CLng(.IdStatus)
                    cboKontak.SelectedValue = CLng(.IdKontak)
                    cboHadap.SelectedValue = CLng(.IdHadap)
                    txtDeskripsi.Text = .Deskripsi
                    chkSaleable.Checked = .Saleable

                    ' txtGambar and the picture are filled only when the stored name is non-empty
                    ' and that file exists under img; otherwise txtGambar is not filled from the
                    ' record, so ValidasiGambar fails until a new image is picked.
                    If Not .Gambar = String.Empty Then
                        If System.IO.File.Exists(Application.StartupPath + "\img\" + .Gambar) Then
                            txtGambar.Text = .Gambar
                            picProperti.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/" & .Gambar)
                            ' This exact string, with forward slashes, is what AddImage compares
                            ' with StartupPath + "/img/" + txtGambar.Text, so saving without
                            ' picking a new image copies nothing.
                            opDlgGambar.FileName = Application.StartupPath + "/img/" + .Gambar
                            tipTampilkanGambar.Enabled = True
                        Else
                            tipTampilkanGambar.Enabled = False
                        End If
                    Else
                        tipTampilkanGambar.Enabled = False
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Properti_Load")
        End Try
    End Sub

    ''' <summary>
    ''' Edit mode: loads record id and hides Tambah. The combo boxes are bound here, before Load
    ''' selects values in them.
    ''' </summary>
    Public Sub New(ByVal id As Long, ByVal idUser As Long)
        InitializeComponent()
        tipTambah.Visible = False
        objProperti = objProperti.GetProperti(CInt(id))
        DisplayDaerah()
        DisplayTipe()
        DisplayTransaksi()
        DisplaySertifikat()
        DisplayHadap()
        DisplayStatus()
        DisplayKontak()
        DisplayListrik()

        objUser = objUser.GetUser(idUser)
        ' Group 3 gets a read-only view with every edit button disabled. Properti_Load later sets
        ' tipTampilkanGambar.Enabled again from whether the image file exists, so the True here
        ' lasts only until then.
        Select Case objUser.IdKelompokUser
            Case 3
                tipTambah.Enabled = False
                tipSimpan.Enabled = False
                tipHapus.Enabled = False
                tipTampilkanGambar.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Add mode: objProperti stays Nothing, only Tambah is shown, and group 3 cannot add.
    ''' </summary>
    Public Sub New(ByVal idUser As Long)
        InitializeComponent()
        objUser = objUser.GetUser(idUser)
        Select Case objUser.IdKelompokUser
            Case 3
                tipTambah.Enabled = False
        End Select
        tipSimpan.Visible = False
        tipHapus.Visible = False
        tipTampilkanGambar.Visible = False
        DisplayDaerah()
        DisplayTipe()
        DisplayTransaksi()
        DisplaySertifikat()
        DisplayHadap()
        DisplayStatus()
        DisplayKontak()
        DisplayListrik()
    End Sub

    ''' <summary>
    ''' Copies the chosen image into the img folder under StartupPath, under the name in txtGambar,
    ''' replacing any file of that name there. Nothing is copied when the dialog already points at
    ''' that copy.
    ''' </summary>
    Private Sub AddImage()
        ' An empty FileName means no image was picked or loaded; the view button is then disabled.
        If Not opDlgGambar.FileName = String.Empty Then
            If Not System.IO.Directory.Exists(Application.StartupPath & "\img\") Then
                System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath + "\img\")
            End If

            If Not opDlgGambar.FileName = Application.StartupPath + "/img/" + txtGambar.Text Then
                ' The File.Copy overload used below does not overwrite, so an existing file of the
                ' target name is deleted first.
                If System.IO.File.Exists(Application.StartupPath + "\img\" + txtGambar.Text) Then
                    System.IO.File.Delete(Application.StartupPath + "\img\" + txtGambar.Text)
                End If
                System.IO.File.Copy(opDlgGambar.FileName, Application.StartupPath + "\img\" + txtGambar.Text)
                tipTampilkanGambar.Enabled = True
            Else
                tipTampilkanGambar.Enabled = False
            End If
        Else
            tipTampilkanGambar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the controls back onto the loaded record and updates it; CreatedOn is left as loaded
    ''' and only LastUpdate moves.
    ''' </summary>
    Private Sub Simpan()
        Try
            With objProperti
                .Lokasi = txtLokasi.Text
                .IdDaerah = CType(cboDaerah.SelectedValue, Integer)
                .IdTipe = CType(cboTipe.SelectedValue, Integer)
                .IdTransaksi = CType(cboTransaksi.SelectedValue, Integer)
                .Harga = CType(txtHarga.Text, Long)
                .IdSertifikat = CType(cboSertifikat.SelectedValue, Integer)
                .LT = CType(txtLuasTanah.Text, Integer)
                .LB = CType(txtLuasBangunan.Text, Integer)
                .TLP = CType(txtTelepon.Text, Integer)
                .KT = CType(txtKamarTidur.Text, Integer)
                .KM = CType(txtKamarMandi.Text, Integer)
                .IdListrik = CType(cboListrik.SelectedValue, Integer)
                .IdHadap = CType(cboHadap.SelectedValue, Integer)
                .IdStatus = CType(cboStatus.SelectedValue, Integer)
                .IdKontak = CType(cboKontak.SelectedValue, Integer)
                .Gambar = txtGambar.Text
                .Deskripsi = txtDeskripsi.Text
                .LastUpdate = Now()
                .Saleable = chkSaleable.Checked

                ' Save runs on a clone, and objProperti is replaced by its result only when Save
                ' returns. If Save throws, objProperti remains the original object with the edited
                ' values, and AddImage is skipped.
                Dim objPropertiClone As [Lib].Properti = .Clone
                objProperti = objPropertiClone.Save(True)
                AddImage()
                MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strProperti)
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        End Try
    End Sub

    Private Sub Hapus()
        Try
            ' Deletes by Id only after a Yes answer, then closes the hosting form (which disposes
            ' itself; disposing it directly leaves the main window disabled under Mono).
            Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.NamaProduk)
            If result = MsgBoxResult.Yes Then
                ' Deletion goes through the shared DeleteProperti with the Id; objProperti itself
                ' is not changed.
                [Lib].Properti.DeleteProperti(objProperti.Id)
                MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strProperti)
                Me.ParentForm.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        End Try
    End Sub

#End Region

#Region " Validasi "

    ''' <summary>
    ''' Runs every check without stopping at the first failure, so each field's error icon is set or
    ''' cleared in one pass. Example: an empty Lokasi and a Harga of "abc" flag both fields, clear
    ''' the rest and leave Cancel True.
    ''' </summary>
    Private Sub Validasi()
        objCancel.Cancel = False
        ValidasiLokasi()
        ValidasiDaerah()
        ValidasiTipe()
        ValidasiTransaksi()
        ValidasiHarga()
        ValidasiSertifikat()
        ValidasiLuasTanah()
        ValidasiLuasBangunan()
        ValidasiTelepon()
        ValidasiKamarTidur()
        ValidasiKamarMandi()
        ValidasiListrik()
        ValidasiHadap()
        ValidasiStatus()
        ValidasiKontak()
        ValidasiGambar()
        ValidasiDeskripsi()
    End Sub

    Private Sub ValidasiLokasi()
        If txtLokasi.Text = "" Then
            errProperti.SetError(txtLokasi, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtLokasi, "")
        End If
    End Sub

    ''' <summary>
    ''' Combo checks test only that the displayed text is non-empty, not that it matches a list
    ''' item.
    ''' </summary>
    Private Sub ValidasiDaerah()
        If cboDaerah.Text = "" Then
            errProperti.SetError(cboDaerah, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboDaerah, "")
        End If
    End Sub

    Private Sub ValidasiTipe()
        If cboTipe.Text = "" Then
            errProperti.SetError(cboTipe, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboTipe, "")
        End If

    End Sub

    Private Sub ValidasiTransaksi()
        If cboTransaksi.Text = "" Then
            errProperti.SetError(cboTransaksi, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboTransaksi, "")
        End If

    End Sub

    ''' <summary>
    ''' An empty field gets the empty-field message and text that IsNumeric rejects gets the number
    ''' message. IsNumeric also accepts values such as "12.5", which TambahData and Simpan then
    ''' round.
    ''' </summary>
    Private Sub ValidasiHarga()
        If txtHarga.Text = "" Then
            errProperti.SetError(txtHarga, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf Not IsNumeric(txtHarga.Text) Then
            errProperti.SetError(txtHarga, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtHarga, "")
        End If
    End Sub

    Private Sub ValidasiSertifikat()
        If cboSertifikat.Text = "" Then
            errProperti.SetError(cboSertifikat, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboSertifikat, "")
        End If

    End Sub

    Private Sub ValidasiLuasTanah()
        If txtLuasTanah.Text = "" Then
            errProperti.SetError(txtLuasTanah, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf Not IsNumeric(txtLuasTanah.Text) Then
            errProperti.SetError(txtLuasTanah, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtLuasTanah, "")
        End If
    End Sub

    Private Sub ValidasiLuasBangunan()
        If txtLuasBangunan.Text = "" Then
            errProperti.SetError(txtLuasBangunan, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf Not IsNumeric(txtLuasBangunan.Text) Then
            errProperti.SetError(txtLuasBangunan, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtLuasBangunan, "")
        End If
    End Sub

    ''' <summary>
    ''' IsNumeric does not check range, so a long telephone number passes here and can overflow the
    ''' Integer conversion in TambahData or Simpan.
    ''' </summary>
    Private Sub ValidasiTelepon()
        If txtTelepon.Text = "" Then
            errProperti.SetError(txtTelepon, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf Not IsNumeric(txtTelepon.Text) Then
            errProperti.SetError(txtTelepon, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtTelepon, "")
        End If
    End Sub

    Private Sub ValidasiKamarTidur()
        If txtKamarTidur.Text = "" Then
            errProperti.SetError(txtKamarTidur, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf Not IsNumeric(txtKamarTidur.Text) Then
            errProperti.SetError(txtKamarTidur, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtKamarTidur, "")
        End If
    End Sub

    Private Sub ValidasiKamarMandi()
        If txtKamarMandi.Text = "" Then
            errProperti.SetError(txtKamarMandi, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf Not IsNumeric(txtKamarMandi.Text) Then
            errProperti.SetError(txtKamarMandi, My.Resources.errNumber)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtKamarMandi, "")
        End If
    End Sub

    Private Sub ValidasiListrik()
        If cboListrik.Text = "" Then
            errProperti.SetError(cboListrik, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboListrik, "")
        End If

    End Sub

    Private Sub ValidasiHadap()
        If cboHadap.Text = "" Then
            errProperti.SetError(cboHadap, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboHadap, "")
        End If
    End Sub

    Private Sub ValidasiStatus()
        If cboStatus.Text = "" Then
            errProperti.SetError(cboStatus, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboStatus, "")
        End If
    End Sub

    Private Sub ValidasiKontak()
        If cboKontak.Text = "" Then
            errProperti.SetError(cboKontak, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(cboKontak, "")
        End If
    End Sub

    ''' <summary>
    ''' The error icon attaches to btnGambar, the control that fills txtGambar.
    ''' </summary>
    Private Sub ValidasiGambar()
        If txtGambar.Text = "" Then
            errProperti.SetError(btnGambar, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(btnGambar, "")
        End If
    End Sub

    Private Sub ValidasiDeskripsi()
        If txtDeskripsi.Text = "" Then
            errProperti.SetError(txtDeskripsi, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errProperti.SetError(txtDeskripsi, "")
        End If
    End Sub

#End Region

#Region " Set Data "

    ''' <summary>
    ''' Fetches the list fresh on each call and binds it through bsDaerah. DisplayMember and
    ''' ValueMember are set before DataSource, so the combo shows and returns those properties from
    ''' the moment it is bound; the "id" value is what TambahData and Simpan read.
    ''' </summary>
    Private Sub DisplayDaerah()
        objDaerahList = [Lib].DaerahList.GetDaerahList
        bsDaerah.DataSource = objDaerahList
        With cboDaerah
            .DisplayMember = "Daerah"
            .ValueMember = "id"
            .DataSource = bsDaerah
        End With
    End Sub

    Private Sub DisplayTipe()
        objTipeList = [Lib].TipeList.GetTipeList
        bsTipe.DataSource = objTipeList
        With cboTipe
            .DisplayMember = "Tipe"
            .ValueMember = "id"
            .DataSource = bsTipe
        End With
    End Sub

    Private Sub DisplayTransaksi()
        objTransaksiList = [Lib].TransaksiList.GetTransaksiList
        bsTransaksi.DataSource = objTransaksiList
        With cboTransaksi
            .DisplayMember = "Transaksi"
            .ValueMember = "id"
            .DataSource = bsTransaksi
        End With
    End Sub

    Private Sub DisplaySertifikat()
        objSertifikatList = [Lib].SertifikatList.GetSertifikatList
        bsSertifikat.DataSource = objSertifikatList
        With cboSertifikat
            .DisplayMember = "sertifikat"
            .ValueMember = "id"
            .DataSource = bsSertifikat
        End With
    End Sub

    Private Sub DisplayHadap()
        objHadapList = [Lib].HadapList.GetHadapList
        bsHadap.DataSource = objHadapList
        With cboHadap
            .DisplayMember = "Hadap"
            .ValueMember = "id"
            .DataSource = bsHadap
        End With
    End Sub

    ''' <summary>
    ''' Bound like DisplayDaerah; the order of ValueMember and DisplayMember does not matter because
    ''' both precede DataSource.
    ''' </summary>
    Private Sub DisplayStatus()
        objStatusList = [Lib].StatusList.GetStatusList
        bsStatus.DataSource = objStatusList
        With cboStatus
            .ValueMember = "id"
            .DisplayMember = "status"
            .DataSource = bsStatus
        End With
    End Sub

    ''' <summary>
    ''' Contacts are shown by Nama while SelectedValue returns their id.
    ''' </summary>
    Private Sub DisplayKontak()
        objKontakList = [Lib].KontakList.GetKontakList
        bsKontak.DataSource = objKontakList
        With cboKontak
            .DisplayMember = "Nama"
            .ValueMember = "id"
            .DataSource = bsKontak
        End With
    End Sub

    Private Sub DisplayListrik()
        objListrikList = [Lib].ListrikList.GetListrikList
        bsListrik.DataSource = objListrikList
        With cboListrik
            .DisplayMember = "listrik"
            .ValueMember = "id"
            .DataSource = bsListrik
        End With
    End Sub

#End Region

    ''' <summary>
    ''' The ShowDialog result is not checked: on Cancel, FileName keeps its previous value, so the
    ''' file picked or loaded before is used again.
    ''' </summary>
    Private Sub btnGambar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGambar.Click
        Try
            opDlgGambar.ShowDialog()
            If Not opDlgGambar.FileName = String.Empty Then
                If System.IO.File.Exists(opDlgGambar.FileName) Then
                    ' Only the bare file name goes into Gambar, with a unique prefix when a file in
                    ' img (another record's) already has that name. AddImage copies the file into
                    ' the img folder under it, and Properti_Load rebuilds the full path from it.
                    txtGambar.Text = If(System.IO.File.Exists(Application.StartupPath + "\img\" + opDlgGambar.SafeFileName), Guid.NewGuid.ToString("N") + "_", "") + opDlgGambar.SafeFileName
                    ' The preview loads from the original location; the copy into img waits for
                    ' AddImage after a successful save.
                    picProperti.Image = System.Drawing.Image.FromFile(opDlgGambar.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method btnGambar_Click")
        End Try
    End Sub

End Class
