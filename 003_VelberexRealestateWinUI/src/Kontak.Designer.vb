<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontak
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
        Me.errKontak = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsKontak = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsKelompok = New System.Windows.Forms.BindingSource(Me.components)
        Me.tipKontak = New System.Windows.Forms.ToolStrip()
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton()
        Me.tipHapus = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTutup = New System.Windows.Forms.ToolStripButton()
        Me.cboKelompok = New System.Windows.Forms.ComboBox()
        Me.txtDeskripsi = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtHandphone = New System.Windows.Forms.TextBox()
        Me.txtTelepon = New System.Windows.Forms.TextBox()
        Me.txtKodePos = New System.Windows.Forms.TextBox()
        Me.txtKota = New System.Windows.Forms.TextBox()
        Me.txtAlamat = New System.Windows.Forms.TextBox()
        Me.txtNama = New System.Windows.Forms.TextBox()
        Me.lblDeskripsi = New System.Windows.Forms.Label()
        Me.lblNama = New System.Windows.Forms.Label()
        Me.lblKelompok = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblHandphone = New System.Windows.Forms.Label()
        Me.lblTelepon = New System.Windows.Forms.Label()
        Me.lblKodePos = New System.Windows.Forms.Label()
        Me.lblKota = New System.Windows.Forms.Label()
        Me.lblAlamat = New System.Windows.Forms.Label()
        Me.grdKontak = New System.Windows.Forms.DataGridView()
        CType(Me.errKontak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsKontak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsKelompok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipKontak.SuspendLayout()
        CType(Me.grdKontak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errKontak
        '
        Me.errKontak.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errKontak.ContainerControl = Me
        '
        'tipKontak
        '
        Me.tipKontak.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipKontak.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipKontak.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipKontak.Location = New System.Drawing.Point(0, 0)
        Me.tipKontak.Name = "tipKontak"
        Me.tipKontak.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipKontak.Size = New System.Drawing.Size(817, 25)
        Me.tipKontak.TabIndex = 26
        '
        'tipTampilkanData
        '
        Me.tipTampilkanData.Image = My.Resources.Resources.application_form
        Me.tipTampilkanData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTampilkanData.Name = "tipTampilkanData"
        Me.tipTampilkanData.Size = New System.Drawing.Size(100, 22)
        Me.tipTampilkanData.Text = "Tampilkan Data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
        Me.tipSimpan.Enabled = False
        Me.tipSimpan.Image = My.Resources.Resources.disk
        Me.tipSimpan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipSimpan.Name = "tipSimpan"
        Me.tipSimpan.Size = New System.Drawing.Size(61, 22)
        Me.tipSimpan.Text = "Simpan"
        '
        'tipHapus
        '
        Me.tipHapus.Enabled = False
        Me.tipHapus.Image = My.Resources.Resources.delete
        Me.tipHapus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipHapus.Name = "tipHapus"
        Me.tipHapus.Size = New System.Drawing.Size(57, 22)
        Me.tipHapus.Text = "Hapus"
        '
        'tipReset
        '
        Me.tipReset.Image = My.Resources.Resources.arrow_refresh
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
        Me.tipTutup.Image = My.Resources.Resources.door_out
        Me.tipTutup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTutup.Name = "tipTutup"
        Me.tipTutup.Size = New System.Drawing.Size(55, 22)
        Me.tipTutup.Text = "Tutup"
        '
        'cboKelompok
        '
        Me.cboKelompok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKelompok.FormattingEnabled = True
        Me.cboKelompok.Location = New System.Drawing.Point(487, 47)
        Me.cboKelompok.Name = "cboKelompok"
        Me.cboKelompok.Size = New System.Drawing.Size(200, 21)
        Me.cboKelompok.TabIndex = 29
        '
        'txtDeskripsi
        '
        Me.txtDeskripsi.Location = New System.Drawing.Point(487, 74)
        Me.txtDeskripsi.MaxLength = 500
        Me.txtDeskripsi.Multiline = True
        Me.txtDeskripsi.Name = "txtDeskripsi"
        Me.txtDeskripsi.Size = New System.Drawing.Size(200, 151)
        Me.txtDeskripsi.TabIndex = 28
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(148, 205)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 20)
        Me.txtEmail.TabIndex = 27
        '
        'txtHandphone
        '
        Me.txtHandphone.Location = New System.Drawing.Point(148, 178)
        Me.txtHandphone.MaxLength = 20
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(200, 20)
        Me.txtHandphone.TabIndex = 26
        '
        'txtTelepon
        '
        Me.txtTelepon.Location = New System.Drawing.Point(148, 152)
        Me.txtTelepon.MaxLength = 20
        Me.txtTelepon.Name = "txtTelepon"
        Me.txtTelepon.Size = New System.Drawing.Size(200, 20)
        Me.txtTelepon.TabIndex = 25
        '
        'txtKodePos
        '
        Me.txtKodePos.Location = New System.Drawing.Point(148, 126)
        Me.txtKodePos.MaxLength = 5
        Me.txtKodePos.Name = "txtKodePos"
        Me.txtKodePos.Size = New System.Drawing.Size(200, 20)
        Me.txtKodePos.TabIndex = 24
        '
        'txtKota
        '
        Me.txtKota.Location = New System.Drawing.Point(148, 100)
        Me.txtKota.MaxLength = 50
        Me.txtKota.Name = "txtKota"
        Me.txtKota.Size = New System.Drawing.Size(200, 20)
        Me.txtKota.TabIndex = 23
        '
        'txtAlamat
        '
        Me.txtAlamat.Location = New System.Drawing.Point(148, 74)
        Me.txtAlamat.MaxLength = 150
        Me.txtAlamat.Name = "txtAlamat"
        Me.txtAlamat.Size = New System.Drawing.Size(200, 20)
        Me.txtAlamat.TabIndex = 22
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(148, 48)
        Me.txtNama.MaxLength = 100
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Size = New System.Drawing.Size(200, 20)
        Me.txtNama.TabIndex = 21
        '
        'lblDeskripsi
        '
        Me.lblDeskripsi.AutoSize = True
        Me.lblDeskripsi.Location = New System.Drawing.Point(365, 75)
        Me.lblDeskripsi.Name = "lblDeskripsi"
        Me.lblDeskripsi.Size = New System.Drawing.Size(50, 13)
        Me.lblDeskripsi.TabIndex = 20
        Me.lblDeskripsi.Text = "Deskripsi"
        '
        'lblNama
        '
        Me.lblNama.AutoSize = True
        Me.lblNama.Location = New System.Drawing.Point(26, 47)
        Me.lblNama.Name = "lblNama"
        Me.lblNama.Size = New System.Drawing.Size(35, 13)
        Me.lblNama.TabIndex = 11
        Me.lblNama.Text = "Nama"
        '
        'lblKelompok
        '
        Me.lblKelompok.AutoSize = True
        Me.lblKelompok.Location = New System.Drawing.Point(365, 47)
        Me.lblKelompok.Name = "lblKelompok"
        Me.lblKelompok.Size = New System.Drawing.Size(54, 13)
        Me.lblKelompok.TabIndex = 19
        Me.lblKelompok.Text = "Kelompok"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(26, 213)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(32, 13)
        Me.lblEmail.TabIndex = 17
        Me.lblEmail.Text = "Email"
        '
        'lblHandphone
        '
        Me.lblHandphone.AutoSize = True
        Me.lblHandphone.Location = New System.Drawing.Point(26, 186)
        Me.lblHandphone.Name = "lblHandphone"
        Me.lblHandphone.Size = New System.Drawing.Size(63, 13)
        Me.lblHandphone.TabIndex = 16
        Me.lblHandphone.Text = "Handphone"
        '
        'lblTelepon
        '
        Me.lblTelepon.AutoSize = True
        Me.lblTelepon.Location = New System.Drawing.Point(26, 158)
        Me.lblTelepon.Name = "lblTelepon"
        Me.lblTelepon.Size = New System.Drawing.Size(46, 13)
        Me.lblTelepon.TabIndex = 15
        Me.lblTelepon.Text = "Telepon"
        '
        'lblKodePos
        '
        Me.lblKodePos.AutoSize = True
        Me.lblKodePos.Location = New System.Drawing.Point(26, 131)
        Me.lblKodePos.Name = "lblKodePos"
        Me.lblKodePos.Size = New System.Drawing.Size(53, 13)
        Me.lblKodePos.TabIndex = 14
        Me.lblKodePos.Text = "Kode Pos"
        '
        'lblKota
        '
        Me.lblKota.AutoSize = True
        Me.lblKota.Location = New System.Drawing.Point(26, 103)
        Me.lblKota.Name = "lblKota"
        Me.lblKota.Size = New System.Drawing.Size(29, 13)
        Me.lblKota.TabIndex = 13
        Me.lblKota.Text = "Kota"
        '
        'lblAlamat
        '
        Me.lblAlamat.AutoSize = True
        Me.lblAlamat.Location = New System.Drawing.Point(26, 75)
        Me.lblAlamat.Name = "lblAlamat"
        Me.lblAlamat.Size = New System.Drawing.Size(39, 13)
        Me.lblAlamat.TabIndex = 12
        Me.lblAlamat.Text = "Alamat"
        '
        'grdKontak
        '
        Me.grdKontak.AllowUserToAddRows = False
        Me.grdKontak.AllowUserToDeleteRows = False
        Me.grdKontak.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdKontak.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdKontak.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdKontak.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdKontak.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdKontak.Location = New System.Drawing.Point(29, 246)
        Me.grdKontak.Name = "grdKontak"
        Me.grdKontak.ReadOnly = True
        Me.grdKontak.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdKontak.Size = New System.Drawing.Size(759, 289)
        Me.grdKontak.TabIndex = 28
        '
        'Kontak
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.cboKelompok)
        Me.Controls.Add(Me.grdKontak)
        Me.Controls.Add(Me.txtDeskripsi)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtHandphone)
        Me.Controls.Add(Me.lblNama)
        Me.Controls.Add(Me.txtTelepon)
        Me.Controls.Add(Me.lblAlamat)
        Me.Controls.Add(Me.txtKodePos)
        Me.Controls.Add(Me.lblKota)
        Me.Controls.Add(Me.txtKota)
        Me.Controls.Add(Me.lblKodePos)
        Me.Controls.Add(Me.txtAlamat)
        Me.Controls.Add(Me.lblTelepon)
        Me.Controls.Add(Me.txtNama)
        Me.Controls.Add(Me.lblHandphone)
        Me.Controls.Add(Me.lblDeskripsi)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblKelompok)
        Me.Controls.Add(Me.tipKontak)
        Me.Name = "Kontak"
        Me.Size = New System.Drawing.Size(817, 560)
        CType(Me.errKontak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsKontak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsKelompok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipKontak.ResumeLayout(False)
        Me.tipKontak.PerformLayout()
        CType(Me.grdKontak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents errKontak As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsKontak As System.Windows.Forms.BindingSource
    Friend WithEvents bsKelompok As System.Windows.Forms.BindingSource
    Friend WithEvents tipKontak As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboKelompok As System.Windows.Forms.ComboBox
    Friend WithEvents grdKontak As System.Windows.Forms.DataGridView
    Friend WithEvents txtDeskripsi As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents lblNama As System.Windows.Forms.Label
    Friend WithEvents txtTelepon As System.Windows.Forms.TextBox
    Friend WithEvents lblAlamat As System.Windows.Forms.Label
    Friend WithEvents txtKodePos As System.Windows.Forms.TextBox
    Friend WithEvents lblKota As System.Windows.Forms.Label
    Friend WithEvents txtKota As System.Windows.Forms.TextBox
    Friend WithEvents lblKodePos As System.Windows.Forms.Label
    Friend WithEvents txtAlamat As System.Windows.Forms.TextBox
    Friend WithEvents lblTelepon As System.Windows.Forms.Label
    Friend WithEvents txtNama As System.Windows.Forms.TextBox
    Friend WithEvents lblHandphone As System.Windows.Forms.Label
    Friend WithEvents lblDeskripsi As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblKelompok As System.Windows.Forms.Label

End Class
