<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Gambar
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
        Me.Gambar_Fill_Panel = New System.Windows.Forms.Panel
        Me.Gambar_Fill_Panel_Fill_Panel = New System.Windows.Forms.Panel
        Me.btnGambar = New System.Windows.Forms.Button
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.txtNama = New System.Windows.Forms.TextBox
        Me.picGambar = New System.Windows.Forms.PictureBox
        Me.grdGambar = New System.Windows.Forms.DataGridView
        Me.tipGambar = New System.Windows.Forms.ToolStrip
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.lblGambar = New System.Windows.Forms.Label
        Me.lblNama = New System.Windows.Forms.Label
        Me.bsGambar = New System.Windows.Forms.BindingSource(Me.components)
        Me.opDlgGambar = New System.Windows.Forms.OpenFileDialog
        Me.errGambar = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipTampilkanGambar = New System.Windows.Forms.ToolStripButton
        Me.Gambar_Fill_Panel.SuspendLayout()
        Me.Gambar_Fill_Panel_Fill_Panel.SuspendLayout()
        CType(Me.picGambar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGambar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipGambar.SuspendLayout()
        CType(Me.bsGambar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errGambar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gambar_Fill_Panel
        '
        Me.Gambar_Fill_Panel.BackColor = System.Drawing.Color.AliceBlue
        Me.Gambar_Fill_Panel.Controls.Add(Me.Gambar_Fill_Panel_Fill_Panel)
        Me.Gambar_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Gambar_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gambar_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Gambar_Fill_Panel.Name = "Gambar_Fill_Panel"
        Me.Gambar_Fill_Panel.Size = New System.Drawing.Size(673, 564)
        Me.Gambar_Fill_Panel.TabIndex = 0
        '
        'Gambar_Fill_Panel_Fill_Panel
        '
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.btnGambar)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.txtPath)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.txtNama)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.picGambar)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.grdGambar)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.tipGambar)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.lblGambar)
        Me.Gambar_Fill_Panel_Fill_Panel.Controls.Add(Me.lblNama)
        Me.Gambar_Fill_Panel_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Gambar_Fill_Panel_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gambar_Fill_Panel_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Gambar_Fill_Panel_Fill_Panel.Name = "Gambar_Fill_Panel_Fill_Panel"
        Me.Gambar_Fill_Panel_Fill_Panel.Size = New System.Drawing.Size(673, 564)
        Me.Gambar_Fill_Panel_Fill_Panel.TabIndex = 0
        '
        'btnGambar
        '
        Me.btnGambar.Location = New System.Drawing.Point(294, 85)
        Me.btnGambar.Name = "btnGambar"
        Me.btnGambar.Size = New System.Drawing.Size(32, 23)
        Me.btnGambar.TabIndex = 68
        Me.btnGambar.Text = "..."
        Me.btnGambar.UseVisualStyleBackColor = True
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(35, 89)
        Me.txtPath.MaxLength = 255
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(252, 20)
        Me.txtPath.TabIndex = 67
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(35, 52)
        Me.txtNama.MaxLength = 50
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Size = New System.Drawing.Size(291, 20)
        Me.txtNama.TabIndex = 66
        '
        'picGambar
        '
        Me.picGambar.Location = New System.Drawing.Point(35, 118)
        Me.picGambar.Name = "picGambar"
        Me.picGambar.Size = New System.Drawing.Size(291, 210)
        Me.picGambar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picGambar.TabIndex = 65
        Me.picGambar.TabStop = False
        '
        'grdGambar
        '
        Me.grdGambar.AllowUserToAddRows = False
        Me.grdGambar.AllowUserToDeleteRows = False
        Me.grdGambar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGambar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdGambar.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdGambar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdGambar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGambar.Location = New System.Drawing.Point(351, 51)
        Me.grdGambar.Name = "grdGambar"
        Me.grdGambar.ReadOnly = True
        Me.grdGambar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdGambar.Size = New System.Drawing.Size(290, 485)
        Me.grdGambar.TabIndex = 64
        '
        'tipGambar
        '
        Me.tipGambar.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipGambar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipGambar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.tipTampilkanGambar})
        Me.tipGambar.Location = New System.Drawing.Point(0, 0)
        Me.tipGambar.Name = "tipGambar"
        Me.tipGambar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipGambar.Size = New System.Drawing.Size(673, 25)
        Me.tipGambar.TabIndex = 63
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
        'lblGambar
        '
        Me.lblGambar.AutoSize = True
        Me.lblGambar.Location = New System.Drawing.Point(32, 75)
        Me.lblGambar.Name = "lblGambar"
        Me.lblGambar.Size = New System.Drawing.Size(44, 13)
        Me.lblGambar.TabIndex = 60
        Me.lblGambar.Text = "Gambar"
        '
        'lblNama
        '
        Me.lblNama.AutoSize = True
        Me.lblNama.Location = New System.Drawing.Point(32, 35)
        Me.lblNama.Name = "lblNama"
        Me.lblNama.Size = New System.Drawing.Size(35, 13)
        Me.lblNama.TabIndex = 59
        Me.lblNama.Text = "Nama"
        '
        'errGambar
        '
        Me.errGambar.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errGambar.ContainerControl = Me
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
        'Gambar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Gambar_Fill_Panel)
        Me.Name = "Gambar"
        Me.Size = New System.Drawing.Size(673, 564)
        Me.Gambar_Fill_Panel.ResumeLayout(False)
        Me.Gambar_Fill_Panel_Fill_Panel.ResumeLayout(False)
        Me.Gambar_Fill_Panel_Fill_Panel.PerformLayout()
        CType(Me.picGambar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGambar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipGambar.ResumeLayout(False)
        Me.tipGambar.PerformLayout()
        CType(Me.bsGambar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errGambar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gambar_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblGambar As System.Windows.Forms.Label
    Friend WithEvents lblNama As System.Windows.Forms.Label
    Friend WithEvents bsGambar As System.Windows.Forms.BindingSource
    Friend WithEvents opDlgGambar As System.Windows.Forms.OpenFileDialog
    Friend WithEvents errGambar As System.Windows.Forms.ErrorProvider
    Friend WithEvents Gambar_Fill_Panel_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents tipGambar As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdGambar As System.Windows.Forms.DataGridView
    Friend WithEvents picGambar As System.Windows.Forms.PictureBox
    Friend WithEvents btnGambar As System.Windows.Forms.Button
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents txtNama As System.Windows.Forms.TextBox
    Friend WithEvents tipTampilkanGambar As System.Windows.Forms.ToolStripButton

End Class
