<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Denah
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
        Me.denah_Fill_Panel = New System.Windows.Forms.Panel()
        Me.denah_Fill_Panel_Fill_Panel = New System.Windows.Forms.Panel()
        Me.grdDenah = New System.Windows.Forms.DataGridView()
        Me.picDenah = New System.Windows.Forms.PictureBox()
        Me.btnDenah = New System.Windows.Forms.Button()
        Me.txtPathDenah = New System.Windows.Forms.TextBox()
        Me.txtDenah = New System.Windows.Forms.TextBox()
        Me.tipDenah = New System.Windows.Forms.ToolStrip()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton()
        Me.tipHapus = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.lblDenah = New System.Windows.Forms.Label()
        Me.lblNama = New System.Windows.Forms.Label()
        Me.bsDenah = New System.Windows.Forms.BindingSource(Me.components)
        Me.opDlgDenah = New System.Windows.Forms.OpenFileDialog()
        Me.errDenah = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipTampilkanGambar = New System.Windows.Forms.ToolStripButton()
        Me.denah_Fill_Panel.SuspendLayout()
        Me.denah_Fill_Panel_Fill_Panel.SuspendLayout()
        CType(Me.grdDenah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDenah, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipDenah.SuspendLayout()
        CType(Me.bsDenah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errDenah, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'denah_Fill_Panel
        '
        Me.denah_Fill_Panel.Controls.Add(Me.denah_Fill_Panel_Fill_Panel)
        Me.denah_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.denah_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.denah_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.denah_Fill_Panel.Name = "denah_Fill_Panel"
        Me.denah_Fill_Panel.Size = New System.Drawing.Size(678, 587)
        Me.denah_Fill_Panel.TabIndex = 0
        '
        'denah_Fill_Panel_Fill_Panel
        '
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.grdDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.picDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.btnDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.txtPathDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.txtDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.tipDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.lblDenah)
        Me.denah_Fill_Panel_Fill_Panel.Controls.Add(Me.lblNama)
        Me.denah_Fill_Panel_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.denah_Fill_Panel_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.denah_Fill_Panel_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.denah_Fill_Panel_Fill_Panel.Name = "denah_Fill_Panel_Fill_Panel"
        Me.denah_Fill_Panel_Fill_Panel.Size = New System.Drawing.Size(678, 587)
        Me.denah_Fill_Panel_Fill_Panel.TabIndex = 0
        '
        'grdDenah
        '
        Me.grdDenah.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDenah.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdDenah.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdDenah.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDenah.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDenah.Location = New System.Drawing.Point(346, 47)
        Me.grdDenah.Name = "grdDenah"
        Me.grdDenah.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDenah.Size = New System.Drawing.Size(296, 507)
        Me.grdDenah.TabIndex = 60
        '
        'picDenah
        '
        Me.picDenah.Location = New System.Drawing.Point(30, 113)
        Me.picDenah.Name = "picDenah"
        Me.picDenah.Size = New System.Drawing.Size(291, 218)
        Me.picDenah.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDenah.TabIndex = 59
        Me.picDenah.TabStop = False
        '
        'btnDenah
        '
        Me.btnDenah.Location = New System.Drawing.Point(289, 83)
        Me.btnDenah.Name = "btnDenah"
        Me.btnDenah.Size = New System.Drawing.Size(32, 23)
        Me.btnDenah.TabIndex = 58
        Me.btnDenah.Text = "..."
        Me.btnDenah.UseVisualStyleBackColor = True
        '
        'txtPathDenah
        '
        Me.txtPathDenah.Location = New System.Drawing.Point(30, 87)
        Me.txtPathDenah.MaxLength = 255
        Me.txtPathDenah.Name = "txtPathDenah"
        Me.txtPathDenah.Size = New System.Drawing.Size(252, 20)
        Me.txtPathDenah.TabIndex = 57
        '
        'txtDenah
        '
        Me.txtDenah.Location = New System.Drawing.Point(30, 47)
        Me.txtDenah.MaxLength = 50
        Me.txtDenah.Name = "txtDenah"
        Me.txtDenah.Size = New System.Drawing.Size(291, 20)
        Me.txtDenah.TabIndex = 56
        '
        'tipDenah
        '
        Me.tipDenah.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipDenah.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipDenah.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.tipTampilkanGambar})
        Me.tipDenah.Location = New System.Drawing.Point(0, 0)
        Me.tipDenah.Name = "tipDenah"
        Me.tipDenah.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipDenah.Size = New System.Drawing.Size(678, 25)
        Me.tipDenah.TabIndex = 55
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
        'lblDenah
        '
        Me.lblDenah.AutoSize = True
        Me.lblDenah.Location = New System.Drawing.Point(27, 70)
        Me.lblDenah.Name = "lblDenah"
        Me.lblDenah.Size = New System.Drawing.Size(39, 13)
        Me.lblDenah.TabIndex = 10
        Me.lblDenah.Text = "Denah"
        '
        'lblNama
        '
        Me.lblNama.AutoSize = True
        Me.lblNama.Location = New System.Drawing.Point(27, 30)
        Me.lblNama.Name = "lblNama"
        Me.lblNama.Size = New System.Drawing.Size(35, 13)
        Me.lblNama.TabIndex = 9
        Me.lblNama.Text = "Nama"
        '
        'opDlgDenah
        '
        Me.opDlgDenah.FileName = "OpenFileDialog1"
        '
        'errDenah
        '
        Me.errDenah.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errDenah.ContainerControl = Me
        '
        'tipTampilkanGambar
        '
        Me.tipTampilkanGambar.Enabled = False
        Me.tipTampilkanGambar.Image = My.Resources.Resources.zoom
        Me.tipTampilkanGambar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTampilkanGambar.Name = "tipTampilkanGambar"
        Me.tipTampilkanGambar.Size = New System.Drawing.Size(114, 22)
        Me.tipTampilkanGambar.Text = "Tampilkan Gambar"
        '
        'Denah
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.denah_Fill_Panel)
        Me.Name = "Denah"
        Me.Size = New System.Drawing.Size(678, 587)
        Me.denah_Fill_Panel.ResumeLayout(False)
        Me.denah_Fill_Panel_Fill_Panel.ResumeLayout(False)
        Me.denah_Fill_Panel_Fill_Panel.PerformLayout()
        CType(Me.grdDenah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDenah, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipDenah.ResumeLayout(False)
        Me.tipDenah.PerformLayout()
        CType(Me.bsDenah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errDenah, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents denah_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblDenah As System.Windows.Forms.Label
    Friend WithEvents lblNama As System.Windows.Forms.Label
    Friend WithEvents bsDenah As System.Windows.Forms.BindingSource
    Friend WithEvents opDlgDenah As System.Windows.Forms.OpenFileDialog
    Friend WithEvents errDenah As System.Windows.Forms.ErrorProvider
    Friend WithEvents denah_Fill_Panel_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents tipDenah As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDenah As System.Windows.Forms.TextBox
    Friend WithEvents txtPathDenah As System.Windows.Forms.TextBox
    Friend WithEvents btnDenah As System.Windows.Forms.Button
    Friend WithEvents picDenah As System.Windows.Forms.PictureBox
    Friend WithEvents grdDenah As System.Windows.Forms.DataGridView
    Friend WithEvents tipTampilkanGambar As System.Windows.Forms.ToolStripButton

End Class
