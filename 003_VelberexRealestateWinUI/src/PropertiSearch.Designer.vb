<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropertiSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlProperti = New System.Windows.Forms.Panel()
        Me.Properti_Fill_Panel = New System.Windows.Forms.Panel()
        Me.cboKontak = New System.Windows.Forms.ComboBox()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.cboHadap = New System.Windows.Forms.ComboBox()
        Me.cboListrik = New System.Windows.Forms.ComboBox()
        Me.txtTelepon = New System.Windows.Forms.TextBox()
        Me.txtKamarMandi = New System.Windows.Forms.TextBox()
        Me.txtKamarTidur = New System.Windows.Forms.TextBox()
        Me.txtLuasBangunan = New System.Windows.Forms.TextBox()
        Me.txtLuasTanah = New System.Windows.Forms.TextBox()
        Me.cboHargaPencarian = New System.Windows.Forms.ComboBox()
        Me.txtHargaAntara = New System.Windows.Forms.TextBox()
        Me.txtHarga = New System.Windows.Forms.TextBox()
        Me.cboTransaksi = New System.Windows.Forms.ComboBox()
        Me.cboSertifikat = New System.Windows.Forms.ComboBox()
        Me.cboTipe = New System.Windows.Forms.ComboBox()
        Me.cboDaerah = New System.Windows.Forms.ComboBox()
        Me.txtLokasi = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.chkSaleable = New System.Windows.Forms.CheckBox()
        Me.lblHargaPencarian = New System.Windows.Forms.Label()
        Me.lblHargaAntara = New System.Windows.Forms.Label()
        Me.lblKontak = New System.Windows.Forms.Label()
        Me.lblHadap = New System.Windows.Forms.Label()
        Me.lblKamarTidur = New System.Windows.Forms.Label()
        Me.lblTelepon = New System.Windows.Forms.Label()
        Me.lblLuasTanah = New System.Windows.Forms.Label()
        Me.lblHarga = New System.Windows.Forms.Label()
        Me.lblTransaksi = New System.Windows.Forms.Label()
        Me.lblTipe = New System.Windows.Forms.Label()
        Me.lblDaerah = New System.Windows.Forms.Label()
        Me.lblLokasi = New System.Windows.Forms.Label()
        Me.grdProperti = New System.Windows.Forms.DataGridView()
        Me.errProperti = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsProperti = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsDaerah = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsTransaksi = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsSertifikat = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsHadap = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsStatus = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsKontak = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsListrik = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsTipe = New System.Windows.Forms.BindingSource(Me.components)
        Me.opDlgGambar = New System.Windows.Forms.OpenFileDialog()
        Me.tipProperti = New System.Windows.Forms.ToolStrip()
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton()
        Me.tipExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTutup = New System.Windows.Forms.ToolStripButton()
        Me.bsHargaPencarian = New System.Windows.Forms.BindingSource(Me.components)
        Me.Properti_Fill_Panel.SuspendLayout()
        CType(Me.grdProperti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProperti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsProperti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsDaerah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSertifikat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsHadap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsKontak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsListrik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTipe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipProperti.SuspendLayout()
        CType(Me.bsHargaPencarian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlProperti
        '
        Me.pnlProperti.Location = New System.Drawing.Point(214, 202)
        Me.pnlProperti.Name = "pnlProperti"
        Me.pnlProperti.Size = New System.Drawing.Size(200, 100)
        Me.pnlProperti.TabIndex = 1
        '
        'Properti_Fill_Panel
        '
        Me.Properti_Fill_Panel.Controls.Add(Me.cboKontak)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboStatus)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboHadap)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboListrik)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtTelepon)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtKamarMandi)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtKamarTidur)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtLuasBangunan)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtLuasTanah)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboHargaPencarian)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtHargaAntara)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtHarga)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboTransaksi)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboSertifikat)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboTipe)
        Me.Properti_Fill_Panel.Controls.Add(Me.cboDaerah)
        Me.Properti_Fill_Panel.Controls.Add(Me.txtLokasi)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblStatus)
        Me.Properti_Fill_Panel.Controls.Add(Me.chkSaleable)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblHargaPencarian)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblHargaAntara)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblKontak)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblHadap)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblKamarTidur)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblTelepon)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblLuasTanah)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblHarga)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblTransaksi)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblTipe)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblDaerah)
        Me.Properti_Fill_Panel.Controls.Add(Me.lblLokasi)
        Me.Properti_Fill_Panel.Controls.Add(Me.grdProperti)
        Me.Properti_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Properti_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Properti_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Properti_Fill_Panel.Name = "Properti_Fill_Panel"
        Me.Properti_Fill_Panel.Size = New System.Drawing.Size(1068, 605)
        Me.Properti_Fill_Panel.TabIndex = 0
        '
        'cboKontak
        '
        Me.cboKontak.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKontak.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKontak.FormattingEnabled = True
        Me.cboKontak.Location = New System.Drawing.Point(505, 128)
        Me.cboKontak.Name = "cboKontak"
        Me.cboKontak.Size = New System.Drawing.Size(201, 21)
        Me.cboKontak.TabIndex = 109
        '
        'cboStatus
        '
        Me.cboStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboStatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(505, 103)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(101, 21)
        Me.cboStatus.TabIndex = 108
        '
        'cboHadap
        '
        Me.cboHadap.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHadap.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHadap.FormattingEnabled = True
        Me.cboHadap.Location = New System.Drawing.Point(505, 72)
        Me.cboHadap.Name = "cboHadap"
        Me.cboHadap.Size = New System.Drawing.Size(200, 21)
        Me.cboHadap.TabIndex = 107
        '
        'cboListrik
        '
        Me.cboListrik.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboListrik.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboListrik.FormattingEnabled = True
        Me.cboListrik.Location = New System.Drawing.Point(613, 45)
        Me.cboListrik.Name = "cboListrik"
        Me.cboListrik.Size = New System.Drawing.Size(93, 21)
        Me.cboListrik.TabIndex = 106
        '
        'txtTelepon
        '
        Me.txtTelepon.Location = New System.Drawing.Point(505, 45)
        Me.txtTelepon.MaxLength = 3
        Me.txtTelepon.Name = "txtTelepon"
        Me.txtTelepon.Size = New System.Drawing.Size(101, 20)
        Me.txtTelepon.TabIndex = 105
        '
        'txtKamarMandi
        '
        Me.txtKamarMandi.Location = New System.Drawing.Point(611, 18)
        Me.txtKamarMandi.MaxLength = 3
        Me.txtKamarMandi.Name = "txtKamarMandi"
        Me.txtKamarMandi.Size = New System.Drawing.Size(94, 20)
        Me.txtKamarMandi.TabIndex = 104
        '
        'txtKamarTidur
        '
        Me.txtKamarTidur.Location = New System.Drawing.Point(505, 18)
        Me.txtKamarTidur.MaxLength = 3
        Me.txtKamarTidur.Name = "txtKamarTidur"
        Me.txtKamarTidur.Size = New System.Drawing.Size(101, 20)
        Me.txtKamarTidur.TabIndex = 103
        '
        'txtLuasBangunan
        '
        Me.txtLuasBangunan.Location = New System.Drawing.Point(258, 209)
        Me.txtLuasBangunan.MaxLength = 5
        Me.txtLuasBangunan.Name = "txtLuasBangunan"
        Me.txtLuasBangunan.Size = New System.Drawing.Size(95, 20)
        Me.txtLuasBangunan.TabIndex = 102
        '
        'txtLuasTanah
        '
        Me.txtLuasTanah.Location = New System.Drawing.Point(153, 209)
        Me.txtLuasTanah.MaxLength = 5
        Me.txtLuasTanah.Name = "txtLuasTanah"
        Me.txtLuasTanah.Size = New System.Drawing.Size(100, 20)
        Me.txtLuasTanah.TabIndex = 101
        '
        'cboHargaPencarian
        '
        Me.cboHargaPencarian.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHargaPencarian.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHargaPencarian.FormattingEnabled = True
        Me.cboHargaPencarian.Location = New System.Drawing.Point(153, 181)
        Me.cboHargaPencarian.Name = "cboHargaPencarian"
        Me.cboHargaPencarian.Size = New System.Drawing.Size(200, 21)
        Me.cboHargaPencarian.TabIndex = 100
        '
        'txtHargaAntara
        '
        Me.txtHargaAntara.Location = New System.Drawing.Point(153, 154)
        Me.txtHargaAntara.MaxLength = 12
        Me.txtHargaAntara.Name = "txtHargaAntara"
        Me.txtHargaAntara.Size = New System.Drawing.Size(200, 20)
        Me.txtHargaAntara.TabIndex = 99
        '
        'txtHarga
        '
        Me.txtHarga.Location = New System.Drawing.Point(153, 127)
        Me.txtHarga.MaxLength = 12
        Me.txtHarga.Name = "txtHarga"
        Me.txtHarga.Size = New System.Drawing.Size(200, 20)
        Me.txtHarga.TabIndex = 98
        '
        'cboTransaksi
        '
        Me.cboTransaksi.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTransaksi.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTransaksi.FormattingEnabled = True
        Me.cboTransaksi.Location = New System.Drawing.Point(153, 99)
        Me.cboTransaksi.Name = "cboTransaksi"
        Me.cboTransaksi.Size = New System.Drawing.Size(200, 21)
        Me.cboTransaksi.TabIndex = 97
        '
        'cboSertifikat
        '
        Me.cboSertifikat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSertifikat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSertifikat.FormattingEnabled = True
        Me.cboSertifikat.Location = New System.Drawing.Point(258, 72)
        Me.cboSertifikat.Name = "cboSertifikat"
        Me.cboSertifikat.Size = New System.Drawing.Size(95, 21)
        Me.cboSertifikat.TabIndex = 96
        '
        'cboTipe
        '
        Me.cboTipe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipe.FormattingEnabled = True
        Me.cboTipe.Location = New System.Drawing.Point(153, 72)
        Me.cboTipe.Name = "cboTipe"
        Me.cboTipe.Size = New System.Drawing.Size(99, 21)
        Me.cboTipe.TabIndex = 95
        '
        'cboDaerah
        '
        Me.cboDaerah.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDaerah.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDaerah.FormattingEnabled = True
        Me.cboDaerah.Location = New System.Drawing.Point(153, 45)
        Me.cboDaerah.Name = "cboDaerah"
        Me.cboDaerah.Size = New System.Drawing.Size(200, 21)
        Me.cboDaerah.TabIndex = 94
        '
        'txtLokasi
        '
        Me.txtLokasi.Location = New System.Drawing.Point(153, 18)
        Me.txtLokasi.MaxLength = 100
        Me.txtLokasi.Name = "txtLokasi"
        Me.txtLokasi.Size = New System.Drawing.Size(200, 20)
        Me.txtLokasi.TabIndex = 93
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(383, 104)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 92
        Me.lblStatus.Text = "Status"
        '
        'chkSaleable
        '
        Me.chkSaleable.AutoSize = True
        Me.chkSaleable.Location = New System.Drawing.Point(611, 103)
        Me.chkSaleable.Name = "chkSaleable"
        Me.chkSaleable.Size = New System.Drawing.Size(67, 17)
        Me.chkSaleable.TabIndex = 80
        Me.chkSaleable.Text = "Saleable"
        Me.chkSaleable.UseVisualStyleBackColor = True
        '
        'lblHargaPencarian
        '
        Me.lblHargaPencarian.AutoSize = True
        Me.lblHargaPencarian.Location = New System.Drawing.Point(26, 190)
        Me.lblHargaPencarian.Name = "lblHargaPencarian"
        Me.lblHargaPencarian.Size = New System.Drawing.Size(87, 13)
        Me.lblHargaPencarian.TabIndex = 91
        Me.lblHargaPencarian.Text = "Harga Pencarian"
        '
        'lblHargaAntara
        '
        Me.lblHargaAntara.AutoSize = True
        Me.lblHargaAntara.Location = New System.Drawing.Point(26, 160)
        Me.lblHargaAntara.Name = "lblHargaAntara"
        Me.lblHargaAntara.Size = New System.Drawing.Size(70, 13)
        Me.lblHargaAntara.TabIndex = 89
        Me.lblHargaAntara.Text = "Harga Antara"
        '
        'lblKontak
        '
        Me.lblKontak.AutoSize = True
        Me.lblKontak.Location = New System.Drawing.Point(382, 133)
        Me.lblKontak.Name = "lblKontak"
        Me.lblKontak.Size = New System.Drawing.Size(41, 13)
        Me.lblKontak.TabIndex = 88
        Me.lblKontak.Text = "Kontak"
        '
        'lblHadap
        '
        Me.lblHadap.AutoSize = True
        Me.lblHadap.Location = New System.Drawing.Point(383, 76)
        Me.lblHadap.Name = "lblHadap"
        Me.lblHadap.Size = New System.Drawing.Size(39, 13)
        Me.lblHadap.TabIndex = 87
        Me.lblHadap.Text = "Hadap"
        '
        'lblKamarTidur
        '
        Me.lblKamarTidur.AutoSize = True
        Me.lblKamarTidur.Location = New System.Drawing.Point(383, 22)
        Me.lblKamarTidur.Name = "lblKamarTidur"
        Me.lblKamarTidur.Size = New System.Drawing.Size(104, 13)
        Me.lblKamarTidur.TabIndex = 86
        Me.lblKamarTidur.Text = "Kamar Tidur / Mandi"
        '
        'lblTelepon
        '
        Me.lblTelepon.AutoSize = True
        Me.lblTelepon.Location = New System.Drawing.Point(383, 50)
        Me.lblTelepon.Name = "lblTelepon"
        Me.lblTelepon.Size = New System.Drawing.Size(84, 13)
        Me.lblTelepon.TabIndex = 85
        Me.lblTelepon.Text = "Telepon / Listrik"
        '
        'lblLuasTanah
        '
        Me.lblLuasTanah.AutoSize = True
        Me.lblLuasTanah.Location = New System.Drawing.Point(26, 217)
        Me.lblLuasTanah.Name = "lblLuasTanah"
        Me.lblLuasTanah.Size = New System.Drawing.Size(124, 13)
        Me.lblLuasTanah.TabIndex = 84
        Me.lblLuasTanah.Text = "Luas Tanah / Bangunan"
        '
        'lblHarga
        '
        Me.lblHarga.AutoSize = True
        Me.lblHarga.Location = New System.Drawing.Point(26, 136)
        Me.lblHarga.Name = "lblHarga"
        Me.lblHarga.Size = New System.Drawing.Size(36, 13)
        Me.lblHarga.TabIndex = 83
        Me.lblHarga.Text = "Harga"
        '
        'lblTransaksi
        '
        Me.lblTransaksi.AutoSize = True
        Me.lblTransaksi.Location = New System.Drawing.Point(26, 109)
        Me.lblTransaksi.Name = "lblTransaksi"
        Me.lblTransaksi.Size = New System.Drawing.Size(53, 13)
        Me.lblTransaksi.TabIndex = 82
        Me.lblTransaksi.Text = "Transaksi"
        '
        'lblTipe
        '
        Me.lblTipe.AutoSize = True
        Me.lblTipe.Location = New System.Drawing.Point(26, 81)
        Me.lblTipe.Name = "lblTipe"
        Me.lblTipe.Size = New System.Drawing.Size(80, 13)
        Me.lblTipe.TabIndex = 81
        Me.lblTipe.Text = "Tipe / Sertifikat"
        '
        'lblDaerah
        '
        Me.lblDaerah.AutoSize = True
        Me.lblDaerah.Location = New System.Drawing.Point(26, 54)
        Me.lblDaerah.Name = "lblDaerah"
        Me.lblDaerah.Size = New System.Drawing.Size(42, 13)
        Me.lblDaerah.TabIndex = 79
        Me.lblDaerah.Text = "Daerah"
        '
        'lblLokasi
        '
        Me.lblLokasi.AutoSize = True
        Me.lblLokasi.Location = New System.Drawing.Point(26, 26)
        Me.lblLokasi.Name = "lblLokasi"
        Me.lblLokasi.Size = New System.Drawing.Size(38, 13)
        Me.lblLokasi.TabIndex = 78
        Me.lblLokasi.Text = "Lokasi"
        '
        'grdProperti
        '
        Me.grdProperti.AllowUserToAddRows = False
        Me.grdProperti.AllowUserToDeleteRows = False
        Me.grdProperti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProperti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdProperti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdProperti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdProperti.Location = New System.Drawing.Point(29, 248)
        Me.grdProperti.Name = "grdProperti"
        Me.grdProperti.ReadOnly = True
        Me.grdProperti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdProperti.Size = New System.Drawing.Size(1002, 326)
        Me.grdProperti.TabIndex = 0
        '
        'errProperti
        '
        Me.errProperti.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errProperti.ContainerControl = Me
        '
        'tipProperti
        '
        Me.tipProperti.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipProperti.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipProperti.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.tipExcel, Me.ToolStripSeparator1, Me.tipTambah, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipProperti.Location = New System.Drawing.Point(0, 0)
        Me.tipProperti.Name = "tipProperti"
        Me.tipProperti.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipProperti.Size = New System.Drawing.Size(1068, 25)
        Me.tipProperti.TabIndex = 15
        '
        'tipTampilkanData
        '
        Me.tipTampilkanData.Image = My.Resources.application_form
        Me.tipTampilkanData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTampilkanData.Name = "tipTampilkanData"
        Me.tipTampilkanData.Size = New System.Drawing.Size(100, 22)
        Me.tipTampilkanData.Text = "Tampilkan Data"
        '
        'tipExcel
        '
        Me.tipExcel.Enabled = False
        Me.tipExcel.Image = My.Resources.excelicon
        Me.tipExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipExcel.Name = "tipExcel"
        Me.tipExcel.Size = New System.Drawing.Size(52, 22)
        Me.tipExcel.Text = "Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tipTambah
        '
        Me.tipTambah.Image = My.Resources.add
        Me.tipTambah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTambah.Name = "tipTambah"
        Me.tipTambah.Size = New System.Drawing.Size(65, 22)
        Me.tipTambah.Text = "Tambah"
        '
        'tipReset
        '
        Me.tipReset.Image = My.Resources.arrow_refresh
        Me.tipReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipReset.Name = "tipReset"
        Me.tipReset.Size = New System.Drawing.Size(55, 22)
        Me.tipReset.Text = "Reset"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tipTutup
        '
        Me.tipTutup.Image = My.Resources.door_out
        Me.tipTutup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTutup.Name = "tipTutup"
        Me.tipTutup.Size = New System.Drawing.Size(55, 22)
        Me.tipTutup.Text = "Tutup"
        '
        'PropertiSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Properti_Fill_Panel)
        Me.Controls.Add(Me.pnlProperti)
        Me.Controls.Add(Me.tipProperti)
        Me.Name = "PropertiSearch"
        Me.Size = New System.Drawing.Size(1068, 630)
        Me.Properti_Fill_Panel.ResumeLayout(False)
        Me.Properti_Fill_Panel.PerformLayout()
        CType(Me.grdProperti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProperti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsProperti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsDaerah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSertifikat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsHadap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsKontak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsListrik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTipe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipProperti.ResumeLayout(False)
        Me.tipProperti.PerformLayout()
        CType(Me.bsHargaPencarian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Properti_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents errProperti As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsProperti As System.Windows.Forms.BindingSource
    Friend WithEvents pnlProperti As System.Windows.Forms.Panel
    Friend WithEvents bsDaerah As System.Windows.Forms.BindingSource
    Friend WithEvents bsTransaksi As System.Windows.Forms.BindingSource
    Friend WithEvents bsSertifikat As System.Windows.Forms.BindingSource
    Friend WithEvents bsHadap As System.Windows.Forms.BindingSource
    Friend WithEvents bsStatus As System.Windows.Forms.BindingSource
    Friend WithEvents bsKontak As System.Windows.Forms.BindingSource
    Friend WithEvents bsListrik As System.Windows.Forms.BindingSource
    Friend WithEvents bsTipe As System.Windows.Forms.BindingSource
    Friend WithEvents opDlgGambar As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grdProperti As System.Windows.Forms.DataGridView
    Friend WithEvents tipProperti As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboKontak As System.Windows.Forms.ComboBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboHadap As System.Windows.Forms.ComboBox
    Friend WithEvents cboListrik As System.Windows.Forms.ComboBox
    Friend WithEvents txtTelepon As System.Windows.Forms.TextBox
    Friend WithEvents txtKamarMandi As System.Windows.Forms.TextBox
    Friend WithEvents txtKamarTidur As System.Windows.Forms.TextBox
    Friend WithEvents txtLuasBangunan As System.Windows.Forms.TextBox
    Friend WithEvents txtLuasTanah As System.Windows.Forms.TextBox
    Friend WithEvents cboHargaPencarian As System.Windows.Forms.ComboBox
    Friend WithEvents txtHargaAntara As System.Windows.Forms.TextBox
    Friend WithEvents txtHarga As System.Windows.Forms.TextBox
    Friend WithEvents cboTransaksi As System.Windows.Forms.ComboBox
    Friend WithEvents cboSertifikat As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipe As System.Windows.Forms.ComboBox
    Friend WithEvents cboDaerah As System.Windows.Forms.ComboBox
    Friend WithEvents txtLokasi As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkSaleable As System.Windows.Forms.CheckBox
    Friend WithEvents lblHargaPencarian As System.Windows.Forms.Label
    Friend WithEvents lblHargaAntara As System.Windows.Forms.Label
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
    Friend WithEvents bsHargaPencarian As System.Windows.Forms.BindingSource
    Friend WithEvents tipExcel As System.Windows.Forms.ToolStripButton
End Class
