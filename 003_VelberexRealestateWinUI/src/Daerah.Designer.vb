<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Daerah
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
        Me.Daerah_Fill_Panel = New System.Windows.Forms.Panel()
        Me.grdDaerah = New System.Windows.Forms.DataGridView()
        Me.txtDaerah = New System.Windows.Forms.TextBox()
        Me.lblDaerah = New System.Windows.Forms.Label()
        Me.errDaerah = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsDaerah = New System.Windows.Forms.BindingSource(Me.components)
        Me.tipDaerah = New System.Windows.Forms.ToolStrip()
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton()
        Me.tipHapus = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTutup = New System.Windows.Forms.ToolStripButton()
        Me.Daerah_Fill_Panel.SuspendLayout()
        CType(Me.grdDaerah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errDaerah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsDaerah, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipDaerah.SuspendLayout()
        Me.SuspendLayout()
        '
        'Daerah_Fill_Panel
        '
        Me.Daerah_Fill_Panel.Controls.Add(Me.grdDaerah)
        Me.Daerah_Fill_Panel.Controls.Add(Me.txtDaerah)
        Me.Daerah_Fill_Panel.Controls.Add(Me.lblDaerah)
        Me.Daerah_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Daerah_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Daerah_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Daerah_Fill_Panel.Name = "Daerah_Fill_Panel"
        Me.Daerah_Fill_Panel.Size = New System.Drawing.Size(534, 445)
        Me.Daerah_Fill_Panel.TabIndex = 0
        '
        'grdDaerah
        '
        Me.grdDaerah.AllowUserToAddRows = False
        Me.grdDaerah.AllowUserToDeleteRows = False
        Me.grdDaerah.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDaerah.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdDaerah.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdDaerah.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDaerah.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDaerah.Location = New System.Drawing.Point(30, 62)
        Me.grdDaerah.Name = "grdDaerah"
        Me.grdDaerah.ReadOnly = True
        Me.grdDaerah.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDaerah.Size = New System.Drawing.Size(476, 358)
        Me.grdDaerah.TabIndex = 5
        '
        'txtDaerah
        '
        Me.txtDaerah.Location = New System.Drawing.Point(251, 24)
        Me.txtDaerah.MaxLength = 50
        Me.txtDaerah.Name = "txtDaerah"
        Me.txtDaerah.Size = New System.Drawing.Size(200, 20)
        Me.txtDaerah.TabIndex = 4
        '
        'lblDaerah
        '
        Me.lblDaerah.AutoSize = True
        Me.lblDaerah.Location = New System.Drawing.Point(27, 27)
        Me.lblDaerah.Name = "lblDaerah"
        Me.lblDaerah.Size = New System.Drawing.Size(42, 13)
        Me.lblDaerah.TabIndex = 1
        Me.lblDaerah.Text = "Daerah"
        '
        'errDaerah
        '
        Me.errDaerah.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errDaerah.ContainerControl = Me
        '
        'tipDaerah
        '
        Me.tipDaerah.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipDaerah.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipDaerah.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipDaerah.Location = New System.Drawing.Point(0, 0)
        Me.tipDaerah.Name = "tipDaerah"
        Me.tipDaerah.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipDaerah.Size = New System.Drawing.Size(534, 25)
        Me.tipDaerah.TabIndex = 5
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
        'Daerah
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Daerah_Fill_Panel)
        Me.Controls.Add(Me.tipDaerah)
        Me.Name = "Daerah"
        Me.Size = New System.Drawing.Size(534, 470)
        Me.Daerah_Fill_Panel.ResumeLayout(False)
        Me.Daerah_Fill_Panel.PerformLayout()
        CType(Me.grdDaerah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errDaerah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsDaerah, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipDaerah.ResumeLayout(False)
        Me.tipDaerah.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Daerah_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblDaerah As System.Windows.Forms.Label
    Friend WithEvents errDaerah As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsDaerah As System.Windows.Forms.BindingSource
    Friend WithEvents txtDaerah As System.Windows.Forms.TextBox
    Friend WithEvents tipDaerah As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDaerah As System.Windows.Forms.DataGridView

End Class
