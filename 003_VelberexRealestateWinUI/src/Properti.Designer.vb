<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Properti
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblStatus = New System.Windows.Forms.Label
        Me.chkSaleable = New System.Windows.Forms.CheckBox
        Me.lblGambar = New System.Windows.Forms.Label
        Me.lblKontak = New System.Windows.Forms.Label
        Me.lblHadap = New System.Windows.Forms.Label
        Me.lblKamarTidur = New System.Windows.Forms.Label
        Me.lblTelepon = New System.Windows.Forms.Label
        Me.lblLuasTanah = New System.Windows.Forms.Label
        Me.lblHarga = New System.Windows.Forms.Label
        Me.lblTransaksi = New System.Windows.Forms.Label
        Me.lblTipe = New System.Windows.Forms.Label
        Me.lblDaerah = New System.Windows.Forms.Label
        Me.lblLokasi = New System.Windows.Forms.Label
        Me.Properti_Fill_Panel_Fill_Panel = New System.Windows.Forms.Panel
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel = New System.Windows.Forms.Panel
        Me.picProperti = New System.Windows.Forms.PictureBox
        Me.txtDeskripsi = New System.Windows.Forms.TextBox
        Me.btnGambar = New System.Windows.Forms.Button
        Me.txtGambar = New System.Windows.Forms.TextBox
        Me.cboKontak = New System.Windows.Forms.ComboBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.cboHadap = New System.Windows.Forms.ComboBox
        Me.cboListrik = New System.Windows.Forms.ComboBox
        Me.txtTelepon = New System.Windows.Forms.TextBox
        Me.txtKamarMandi = New System.Windows.Forms.TextBox
        Me.txtKamarTidur = New System.Windows.Forms.TextBox
        Me.txtLuasBangunan = New System.Windows.Forms.TextBox
        Me.txtLuasTanah = New System.Windows.Forms.TextBox
        Me.txtHarga = New System.Windows.Forms.TextBox
        Me.cboTransaksi = New System.Windows.Forms.ComboBox
        Me.cboSertifikat = New System.Windows.Forms.ComboBox
        Me.cboTipe = New System.Windows.Forms.ComboBox
        Me.cboDaerah = New System.Windows.Forms.ComboBox
        Me.txtLokasi = New System.Windows.Forms.TextBox
        Me.lblDeskripsi = New System.Windows.Forms.Label
        Me.tipProperti = New System.Windows.Forms.ToolStrip
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipTampilkanGambar = New System.Windows.Forms.ToolStripButton
        Me.Properti_Fill_Panel = New System.Windows.Forms.Panel
        Me.opDlgGambar = New System.Windows.Forms.OpenFileDialog
        Me.errProperti = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsDaerah = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsTipe = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsTransaksi = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsSertifikat = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsHadap = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsStatus = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsKontak = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsListrik = New System.Windows.Forms.BindingSource(Me.components)
        Me.Properti_Fill_Panel_Fill_Panel.SuspendLayout()
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.SuspendLayout()
        CType(Me.picProperti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipProperti.SuspendLayout()
        Me.Properti_Fill_Panel.SuspendLayout()
        CType(Me.errProperti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsDaerah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSertifikat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsHadap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsKontak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsListrik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(30, 299)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 148
        Me.lblStatus.Text = "Status"
        '
        'chkSaleable
        '
        Me.chkSaleable.AutoSize = True
        Me.chkSaleable.Location = New System.Drawing.Point(308, 298)
        Me.chkSaleable.Name = "chkSaleable"
        Me.chkSaleable.Size = New System.Drawing.Size(67, 17)
        Me.chkSaleable.TabIndex = 138
        Me.chkSaleable.Text = "Saleable"
        Me.chkSaleable.UseVisualStyleBackColor = True
        '
        'lblGambar
        '
        Me.lblGambar.AutoSize = True
        Me.lblGambar.Location = New System.Drawing.Point(30, 355)
        Me.lblGambar.Name = "lblGambar"
        Me.lblGambar.Size = New System.Drawing.Size(44, 13)
        Me.lblGambar.TabIndex = 147
        Me.lblGambar.Text = "Gambar"
        '
        'lblKontak
        '
        Me.lblKontak.AutoSize = True
        Me.lblKontak.Location = New System.Drawing.Point(30, 328)
        Me.lblKontak.Name = "lblKontak"
        Me.lblKontak.Size = New System.Drawing.Size(41, 13)
        Me.lblKontak.TabIndex = 146
        Me.lblKontak.Text = "Kontak"
        '
        'lblHadap
        '
        Me.lblHadap.AutoSize = True
        Me.lblHadap.Location = New System.Drawing.Point(30, 271)
        Me.lblHadap.Name = "lblHadap"
        Me.lblHadap.Size = New System.Drawing.Size(39, 13)
        Me.lblHadap.TabIndex = 145
        Me.lblHadap.Text = "Hadap"
        '
        'lblKamarTidur
        '
        Me.lblKamarTidur.AutoSize = True
        Me.lblKamarTidur.Location = New System.Drawing.Point(30, 217)
        Me.lblKamarTidur.Name = "lblKamarTidur"
        Me.lblKamarTidur.Size = New System.Drawing.Size(104, 13)
        Me.lblKamarTidur.TabIndex = 144
        Me.lblKamarTidur.Text = "Kamar Tidur / Mandi"
        '
        'lblTelepon
        '
        Me.lblTelepon.AutoSize = True
        Me.lblTelepon.Location = New System.Drawing.Point(30, 245)
        Me.lblTelepon.Name = "lblTelepon"
        Me.lblTelepon.Size = New System.Drawing.Size(84, 13)
        Me.lblTelepon.TabIndex = 143
        Me.lblTelepon.Text = "Telepon / Listrik"
        '
        'lblLuasTanah
        '
        Me.lblLuasTanah.AutoSize = True
        Me.lblLuasTanah.Location = New System.Drawing.Point(30, 186)
        Me.lblLuasTanah.Name = "lblLuasTanah"
        Me.lblLuasTanah.Size = New System.Drawing.Size(124, 13)
        Me.lblLuasTanah.TabIndex = 131
        Me.lblLuasTanah.Text = "Luas Tanah / Bangunan"
        '
        'lblHarga
        '
        Me.lblHarga.AutoSize = True
        Me.lblHarga.Location = New System.Drawing.Point(30, 159)
        Me.lblHarga.Name = "lblHarga"
        Me.lblHarga.Size = New System.Drawing.Size(36, 13)
        Me.lblHarga.TabIndex = 130
        Me.lblHarga.Text = "Harga"
        '
        'lblTransaksi
        '
        Me.lblTransaksi.AutoSize = True
        Me.lblTransaksi.Location = New System.Drawing.Point(30, 131)
        Me.lblTransaksi.Name = "lblTransaksi"
        Me.lblTransaksi.Size = New System.Drawing.Size(53, 13)
        Me.lblTransaksi.TabIndex = 129
        Me.lblTransaksi.Text = "Transaksi"
        '
        'lblTipe
        '
        Me.lblTipe.AutoSize = True
        Me.lblTipe.Location = New System.Drawing.Point(30, 103)
        Me.lblTipe.Name = "lblTipe"
        Me.lblTipe.Size = New System.Drawing.Size(80, 13)
        Me.lblTipe.TabIndex = 128
        Me.lblTipe.Text = "Tipe / Sertifikat"
        '
        'lblDaerah
        '
        Me.lblDaerah.AutoSize = True
        Me.lblDaerah.Location = New System.Drawing.Point(30, 75)
        Me.lblDaerah.Name = "lblDaerah"
        Me.lblDaerah.Size = New System.Drawing.Size(42, 13)
        Me.lblDaerah.TabIndex = 127
        Me.lblDaerah.Text = "Daerah"
        '
        'lblLokasi
        '
        Me.lblLokasi.AutoSize = True
        Me.lblLokasi.Location = New System.Drawing.Point(30, 49)
        Me.lblLokasi.Name = "lblLokasi"
        Me.lblLokasi.Size = New System.Drawing.Size(38, 13)
        Me.lblLokasi.TabIndex = 126
        Me.lblLokasi.Text = "Lokasi"
        '
        'Properti_Fill_Panel_Fill_Panel
        '
        Me.Properti_Fill_Panel_Fill_Panel.Controls.Add(Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel)
        Me.Properti_Fill_Panel_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Properti_Fill_Panel_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Properti_Fill_Panel_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Properti_Fill_Panel_Fill_Panel.Name = "Properti_Fill_Panel_Fill_Panel"
        Me.Properti_Fill_Panel_Fill_Panel.Size = New System.Drawing.Size(752, 562)
        Me.Properti_Fill_Panel_Fill_Panel.TabIndex = 0
        '
        'Properti_Fill_Panel_Fill_Panel_Fill_Panel
        '
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.picProperti)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtDeskripsi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.btnGambar)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtGambar)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboKontak)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboStatus)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboHadap)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboListrik)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtTelepon)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtKamarMandi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtKamarTidur)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtLuasBangunan)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtLuasTanah)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtHarga)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboTransaksi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboSertifikat)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboTipe)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.cboDaerah)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.txtLokasi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblDeskripsi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.tipProperti)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblStatus)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.chkSaleable)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblLokasi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblDaerah)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblGambar)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblKontak)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblHadap)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblKamarTidur)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblTipe)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblTelepon)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblTransaksi)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblHarga)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Controls.Add(Me.lblLuasTanah)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Name = "Properti_Fill_Panel_Fill_Panel_Fill_Panel"
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.Size = New System.Drawing.Size(752, 562)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.TabIndex = 0
        '
        'picProperti
        '
        Me.picProperti.Location = New System.Drawing.Point(429, 49)
        Me.picProperti.Name = "picProperti"
        Me.picProperti.Size = New System.Drawing.Size(291, 218)
        Me.picProperti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProperti.TabIndex = 180
        Me.picProperti.TabStop = False
        '
        'txtDeskripsi
        '
        Me.txtDeskripsi.Location = New System.Drawing.Point(202, 377)
        Me.txtDeskripsi.MaxLength = 500
        Me.txtDeskripsi.Multiline = True
        Me.txtDeskripsi.Name = "txtDeskripsi"
        Me.txtDeskripsi.Size = New System.Drawing.Size(518, 127)
        Me.txtDeskripsi.TabIndex = 179
        '
        'btnGambar
        '
        Me.btnGambar.Location = New System.Drawing.Point(376, 347)
        Me.btnGambar.Name = "btnGambar"
        Me.btnGambar.Size = New System.Drawing.Size(27, 23)
        Me.btnGambar.TabIndex = 178
        Me.btnGambar.Text = "..."
        Me.btnGambar.UseVisualStyleBackColor = True
        '
        'txtGambar
        '
        Me.txtGambar.Location = New System.Drawing.Point(202, 347)
        Me.txtGambar.Name = "txtGambar"
        Me.txtGambar.Size = New System.Drawing.Size(167, 20)
        Me.txtGambar.TabIndex = 177
        '
        'cboKontak
        '
        Me.cboKontak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKontak.FormattingEnabled = True
        Me.cboKontak.Location = New System.Drawing.Point(202, 322)
        Me.cboKontak.Name = "cboKontak"
        Me.cboKontak.Size = New System.Drawing.Size(200, 21)
        Me.cboKontak.TabIndex = 176
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(202, 294)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(101, 21)
        Me.cboStatus.TabIndex = 175
        '
        'cboHadap
        '
        Me.cboHadap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHadap.FormattingEnabled = True
        Me.cboHadap.Location = New System.Drawing.Point(202, 266)
        Me.cboHadap.Name = "cboHadap"
        Me.cboHadap.Size = New System.Drawing.Size(201, 21)
        Me.cboHadap.TabIndex = 174
        '
        'cboListrik
        '
        Me.cboListrik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboListrik.FormattingEnabled = True
        Me.cboListrik.Location = New System.Drawing.Point(308, 240)
        Me.cboListrik.Name = "cboListrik"
        Me.cboListrik.Size = New System.Drawing.Size(95, 21)
        Me.cboListrik.TabIndex = 173
        '
        'txtTelepon
        '
        Me.txtTelepon.Location = New System.Drawing.Point(203, 240)
        Me.txtTelepon.MaxLength = 3
        Me.txtTelepon.Name = "txtTelepon"
        Me.txtTelepon.Size = New System.Drawing.Size(99, 20)
        Me.txtTelepon.TabIndex = 172
        '
        'txtKamarMandi
        '
        Me.txtKamarMandi.Location = New System.Drawing.Point(308, 214)
        Me.txtKamarMandi.MaxLength = 3
        Me.txtKamarMandi.Name = "txtKamarMandi"
        Me.txtKamarMandi.Size = New System.Drawing.Size(94, 20)
        Me.txtKamarMandi.TabIndex = 171
        '
        'txtKamarTidur
        '
        Me.txtKamarTidur.Location = New System.Drawing.Point(202, 214)
        Me.txtKamarTidur.MaxLength = 3
        Me.txtKamarTidur.Name = "txtKamarTidur"
        Me.txtKamarTidur.Size = New System.Drawing.Size(100, 20)
        Me.txtKamarTidur.TabIndex = 170
        '
        'txtLuasBangunan
        '
        Me.txtLuasBangunan.Location = New System.Drawing.Point(308, 186)
        Me.txtLuasBangunan.MaxLength = 5
        Me.txtLuasBangunan.Name = "txtLuasBangunan"
        Me.txtLuasBangunan.Size = New System.Drawing.Size(95, 20)
        Me.txtLuasBangunan.TabIndex = 169
        '
        'txtLuasTanah
        '
        Me.txtLuasTanah.Location = New System.Drawing.Point(203, 186)
        Me.txtLuasTanah.MaxLength = 5
        Me.txtLuasTanah.Name = "txtLuasTanah"
        Me.txtLuasTanah.Size = New System.Drawing.Size(100, 20)
        Me.txtLuasTanah.TabIndex = 168
        '
        'txtHarga
        '
        Me.txtHarga.Location = New System.Drawing.Point(203, 157)
        Me.txtHarga.MaxLength = 12
        Me.txtHarga.Name = "txtHarga"
        Me.txtHarga.Size = New System.Drawing.Size(199, 20)
        Me.txtHarga.TabIndex = 167
        '
        'cboTransaksi
        '
        Me.cboTransaksi.FormattingEnabled = True
        Me.cboTransaksi.Location = New System.Drawing.Point(203, 130)
        Me.cboTransaksi.Name = "cboTransaksi"
        Me.cboTransaksi.Size = New System.Drawing.Size(200, 21)
        Me.cboTransaksi.TabIndex = 166
        '
        'cboSertifikat
        '
        Me.cboSertifikat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSertifikat.FormattingEnabled = True
        Me.cboSertifikat.Location = New System.Drawing.Point(308, 103)
        Me.cboSertifikat.Name = "cboSertifikat"
        Me.cboSertifikat.Size = New System.Drawing.Size(95, 21)
        Me.cboSertifikat.TabIndex = 165
        '
        'cboTipe
        '
        Me.cboTipe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipe.FormattingEnabled = True
        Me.cboTipe.Location = New System.Drawing.Point(202, 103)
        Me.cboTipe.Name = "cboTipe"
        Me.cboTipe.Size = New System.Drawing.Size(100, 21)
        Me.cboTipe.TabIndex = 164
        '
        'cboDaerah
        '
        Me.cboDaerah.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDaerah.FormattingEnabled = True
        Me.cboDaerah.Location = New System.Drawing.Point(202, 75)
        Me.cboDaerah.Name = "cboDaerah"
        Me.cboDaerah.Size = New System.Drawing.Size(201, 21)
        Me.cboDaerah.TabIndex = 163
        '
        'txtLokasi
        '
        Me.txtLokasi.Location = New System.Drawing.Point(203, 49)
        Me.txtLokasi.MaxLength = 100
        Me.txtLokasi.Name = "txtLokasi"
        Me.txtLokasi.Size = New System.Drawing.Size(200, 20)
        Me.txtLokasi.TabIndex = 162
        '
        'lblDeskripsi
        '
        Me.lblDeskripsi.AutoSize = True
        Me.lblDeskripsi.Location = New System.Drawing.Point(30, 377)
        Me.lblDeskripsi.Name = "lblDeskripsi"
        Me.lblDeskripsi.Size = New System.Drawing.Size(50, 13)
        Me.lblDeskripsi.TabIndex = 161
        Me.lblDeskripsi.Text = "Deskripsi"
        '
        'tipProperti
        '
        Me.tipProperti.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipProperti.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipProperti.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipTampilkanGambar})
        Me.tipProperti.Location = New System.Drawing.Point(0, 0)
        Me.tipProperti.Name = "tipProperti"
        Me.tipProperti.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipProperti.Size = New System.Drawing.Size(752, 25)
        Me.tipProperti.TabIndex = 160
        '
        'tipTambah
        '
        Me.tipTambah.Image = My.Resources.Resources.add
        Me.tipTambah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTambah.Name = "tipTambah"
        Me.tipTambah.Size = New System.Drawing.Size(65, 22)
        Me.tipTambah.Text = "Tambah"
        '
        'tipSimpan
        '
        Me.tipSimpan.Image = My.Resources.Resources.disk
        Me.tipSimpan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipSimpan.Name = "tipSimpan"
        Me.tipSimpan.Size = New System.Drawing.Size(61, 22)
        Me.tipSimpan.Text = "Simpan"
        '
        'tipHapus
        '
        Me.tipHapus.Image = My.Resources.Resources.delete
        Me.tipHapus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipHapus.Name = "tipHapus"
        Me.tipHapus.Size = New System.Drawing.Size(57, 22)
        Me.tipHapus.Text = "Hapus"
        '
        'tipTampilkanGambar
        '
        Me.tipTampilkanGambar.Image = My.Resources.Resources.zoom
        Me.tipTampilkanGambar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTampilkanGambar.Name = "tipTampilkanGambar"
        Me.tipTampilkanGambar.Size = New System.Drawing.Size(114, 22)
        Me.tipTampilkanGambar.Text = "Tampilkan Gambar"
        '
        'Properti_Fill_Panel
        '
        Me.Properti_Fill_Panel.BackColor = System.Drawing.Color.AliceBlue
        Me.Properti_Fill_Panel.Controls.Add(Me.Properti_Fill_Panel_Fill_Panel)
        Me.Properti_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Properti_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Properti_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Properti_Fill_Panel.Name = "Properti_Fill_Panel"
        Me.Properti_Fill_Panel.Size = New System.Drawing.Size(752, 562)
        Me.Properti_Fill_Panel.TabIndex = 0
        '
        'errProperti
        '
        Me.errProperti.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errProperti.ContainerControl = Me
        '
        'Properti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Properti_Fill_Panel)
        Me.Name = "Properti"
        Me.Size = New System.Drawing.Size(752, 562)
        Me.Properti_Fill_Panel_Fill_Panel.ResumeLayout(False)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.ResumeLayout(False)
        Me.Properti_Fill_Panel_Fill_Panel_Fill_Panel.PerformLayout()
        CType(Me.picProperti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipProperti.ResumeLayout(False)
        Me.tipProperti.PerformLayout()
        Me.Properti_Fill_Panel.ResumeLayout(False)
        CType(Me.errProperti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsDaerah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSertifikat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsHadap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsKontak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsListrik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Properti_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents bsDaerah As System.Windows.Forms.BindingSource
    Friend WithEvents bsTipe As System.Windows.Forms.BindingSource
    Friend WithEvents bsTransaksi As System.Windows.Forms.BindingSource
    Friend WithEvents bsSertifikat As System.Windows.Forms.BindingSource
    Friend WithEvents bsHadap As System.Windows.Forms.BindingSource
    Friend WithEvents bsStatus As System.Windows.Forms.BindingSource
    Friend WithEvents bsKontak As System.Windows.Forms.BindingSource
    Friend WithEvents bsListrik As System.Windows.Forms.BindingSource
    Friend WithEvents opDlgGambar As System.Windows.Forms.OpenFileDialog
    Friend WithEvents errProperti As System.Windows.Forms.ErrorProvider
    Friend WithEvents Properti_Fill_Panel_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents Properti_Fill_Panel_Fill_Panel_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkSaleable As System.Windows.Forms.CheckBox
    Friend WithEvents lblGambar As System.Windows.Forms.Label
    Friend WithEvents lblKontak As System.Windows.Forms.Label
    Friend WithEvents lblHadap As System.Windows.Forms.Label
    Friend WithEvents lblKamarTidur As System.Windows.Forms.Label
    Friend WithEvents lblTelepon As System.Windows.Forms.Label
    Friend WithEvents lblLuasTanah As System.Windows.Forms.Label
    Friend WithEvents lblHarga As System.Windows.Forms.Label
    Friend WithEvents lblTransaksi As System.Windows.Forms.Label
    Friend WithEvents lblTipe As System.Windows.Forms.Label
    Friend WithEvents lblDaerah As System.Windows.Forms.Label
    Friend WithEvents lblLokasi As System.Windows.Forms.Label
    Friend WithEvents tipProperti As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDeskripsi As System.Windows.Forms.Label
    Friend WithEvents txtLokasi As System.Windows.Forms.TextBox
    Friend WithEvents cboDaerah As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipe As System.Windows.Forms.ComboBox
    Friend WithEvents cboSertifikat As System.Windows.Forms.ComboBox
    Friend WithEvents cboTransaksi As System.Windows.Forms.ComboBox
    Friend WithEvents txtHarga As System.Windows.Forms.TextBox
    Friend WithEvents txtLuasTanah As System.Windows.Forms.TextBox
    Friend WithEvents txtLuasBangunan As System.Windows.Forms.TextBox
    Friend WithEvents txtKamarTidur As System.Windows.Forms.TextBox
    Friend WithEvents txtKamarMandi As System.Windows.Forms.TextBox
    Friend WithEvents txtTelepon As System.Windows.Forms.TextBox
    Friend WithEvents cboListrik As System.Windows.Forms.ComboBox
    Friend WithEvents cboHadap As System.Windows.Forms.ComboBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboKontak As System.Windows.Forms.ComboBox
    Friend WithEvents btnGambar As System.Windows.Forms.Button
    Friend WithEvents txtGambar As System.Windows.Forms.TextBox
    Friend WithEvents txtDeskripsi As System.Windows.Forms.TextBox
    Friend WithEvents picProperti As System.Windows.Forms.PictureBox
    Friend WithEvents tipTampilkanGambar As System.Windows.Forms.ToolStripButton

End Class
