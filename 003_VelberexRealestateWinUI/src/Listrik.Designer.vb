<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Listrik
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
        Me.components = New System.ComponentModel.Container
        Me.Listrik_Fill_Panel = New System.Windows.Forms.Panel
        Me.grdListrik = New System.Windows.Forms.DataGridView
        Me.txtListrik = New System.Windows.Forms.TextBox
        Me.lblListrik = New System.Windows.Forms.Label
        Me.bsListrik = New System.Windows.Forms.BindingSource(Me.components)
        Me.errListrik = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipListrik = New System.Windows.Forms.ToolStrip
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.Listrik_Fill_Panel.SuspendLayout()
        CType(Me.grdListrik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsListrik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errListrik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipListrik.SuspendLayout()
        Me.SuspendLayout()
        '
        'Listrik_Fill_Panel
        '
        Me.Listrik_Fill_Panel.Controls.Add(Me.grdListrik)
        Me.Listrik_Fill_Panel.Controls.Add(Me.txtListrik)
        Me.Listrik_Fill_Panel.Controls.Add(Me.lblListrik)
        Me.Listrik_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Listrik_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Listrik_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Listrik_Fill_Panel.Name = "Listrik_Fill_Panel"
        Me.Listrik_Fill_Panel.Size = New System.Drawing.Size(625, 542)
        Me.Listrik_Fill_Panel.TabIndex = 0
        '
        'grdListrik
        '
        Me.grdListrik.AllowUserToAddRows = False
        Me.grdListrik.AllowUserToDeleteRows = False
        Me.grdListrik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdListrik.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdListrik.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdListrik.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdListrik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdListrik.Location = New System.Drawing.Point(31, 67)
        Me.grdListrik.Name = "grdListrik"
        Me.grdListrik.ReadOnly = True
        Me.grdListrik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdListrik.Size = New System.Drawing.Size(560, 446)
        Me.grdListrik.TabIndex = 4
        '
        'txtListrik
        '
        Me.txtListrik.Location = New System.Drawing.Point(248, 30)
        Me.txtListrik.MaxLength = 50
        Me.txtListrik.Name = "txtListrik"
        Me.txtListrik.Size = New System.Drawing.Size(200, 20)
        Me.txtListrik.TabIndex = 3
        '
        'lblListrik
        '
        Me.lblListrik.AutoSize = True
        Me.lblListrik.Location = New System.Drawing.Point(28, 30)
        Me.lblListrik.Name = "lblListrik"
        Me.lblListrik.Size = New System.Drawing.Size(34, 13)
        Me.lblListrik.TabIndex = 2
        Me.lblListrik.Text = "Listrik"
        '
        'errListrik
        '
        Me.errListrik.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errListrik.ContainerControl = Me
        '
        'tipListrik
        '
        Me.tipListrik.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipListrik.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipListrik.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipListrik.Location = New System.Drawing.Point(0, 0)
        Me.tipListrik.Name = "tipListrik"
        Me.tipListrik.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipListrik.Size = New System.Drawing.Size(625, 25)
        Me.tipListrik.TabIndex = 7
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
        'Listrik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Listrik_Fill_Panel)
        Me.Controls.Add(Me.tipListrik)
        Me.Name = "Listrik"
        Me.Size = New System.Drawing.Size(625, 567)
        Me.Listrik_Fill_Panel.ResumeLayout(False)
        Me.Listrik_Fill_Panel.PerformLayout()
        CType(Me.grdListrik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsListrik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errListrik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipListrik.ResumeLayout(False)
        Me.tipListrik.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Listrik_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblListrik As System.Windows.Forms.Label
    Friend WithEvents bsListrik As System.Windows.Forms.BindingSource
    Friend WithEvents errListrik As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtListrik As System.Windows.Forms.TextBox
    Friend WithEvents grdListrik As System.Windows.Forms.DataGridView
    Friend WithEvents tipListrik As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton

End Class
