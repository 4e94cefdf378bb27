<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Transaksi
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
        Me.Transaksi_Fill_Panel = New System.Windows.Forms.Panel
        Me.grdTransaksi = New System.Windows.Forms.DataGridView
        Me.txtTransaksi = New System.Windows.Forms.TextBox
        Me.lblTransaksi = New System.Windows.Forms.Label
        Me.errTransaksi = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsTransaksi = New System.Windows.Forms.BindingSource(Me.components)
        Me.tipTransaksi = New System.Windows.Forms.ToolStrip
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.Transaksi_Fill_Panel.SuspendLayout()
        CType(Me.grdTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipTransaksi.SuspendLayout()
        Me.SuspendLayout()
        '
        'Transaksi_Fill_Panel
        '
        Me.Transaksi_Fill_Panel.Controls.Add(Me.grdTransaksi)
        Me.Transaksi_Fill_Panel.Controls.Add(Me.txtTransaksi)
        Me.Transaksi_Fill_Panel.Controls.Add(Me.lblTransaksi)
        Me.Transaksi_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Transaksi_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Transaksi_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Transaksi_Fill_Panel.Name = "Transaksi_Fill_Panel"
        Me.Transaksi_Fill_Panel.Size = New System.Drawing.Size(491, 432)
        Me.Transaksi_Fill_Panel.TabIndex = 0
        '
        'grdTransaksi
        '
        Me.grdTransaksi.AllowUserToAddRows = False
        Me.grdTransaksi.AllowUserToDeleteRows = False
        Me.grdTransaksi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTransaksi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdTransaksi.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdTransaksi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTransaksi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTransaksi.Location = New System.Drawing.Point(36, 66)
        Me.grdTransaksi.Name = "grdTransaksi"
        Me.grdTransaksi.ReadOnly = True
        Me.grdTransaksi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTransaksi.Size = New System.Drawing.Size(423, 335)
        Me.grdTransaksi.TabIndex = 4
        '
        'txtTransaksi
        '
        Me.txtTransaksi.Location = New System.Drawing.Point(249, 30)
        Me.txtTransaksi.MaxLength = 50
        Me.txtTransaksi.Name = "txtTransaksi"
        Me.txtTransaksi.Size = New System.Drawing.Size(200, 20)
        Me.txtTransaksi.TabIndex = 3
        '
        'lblTransaksi
        '
        Me.lblTransaksi.AutoSize = True
        Me.lblTransaksi.Location = New System.Drawing.Point(33, 30)
        Me.lblTransaksi.Name = "lblTransaksi"
        Me.lblTransaksi.Size = New System.Drawing.Size(53, 13)
        Me.lblTransaksi.TabIndex = 0
        Me.lblTransaksi.Text = "Transaksi"
        '
        'errTransaksi
        '
        Me.errTransaksi.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errTransaksi.ContainerControl = Me
        '
        'tipTransaksi
        '
        Me.tipTransaksi.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipTransaksi.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipTransaksi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipTransaksi.Location = New System.Drawing.Point(0, 0)
        Me.tipTransaksi.Name = "tipTransaksi"
        Me.tipTransaksi.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipTransaksi.Size = New System.Drawing.Size(491, 25)
        Me.tipTransaksi.TabIndex = 7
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
        'Transaksi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Transaksi_Fill_Panel)
        Me.Controls.Add(Me.tipTransaksi)
        Me.Name = "Transaksi"
        Me.Size = New System.Drawing.Size(491, 457)
        Me.Transaksi_Fill_Panel.ResumeLayout(False)
        Me.Transaksi_Fill_Panel.PerformLayout()
        CType(Me.grdTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipTransaksi.ResumeLayout(False)
        Me.tipTransaksi.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Transaksi_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblTransaksi As System.Windows.Forms.Label
    Friend WithEvents errTransaksi As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsTransaksi As System.Windows.Forms.BindingSource
    Friend WithEvents grdTransaksi As System.Windows.Forms.DataGridView
    Friend WithEvents txtTransaksi As System.Windows.Forms.TextBox
    Friend WithEvents tipTransaksi As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
End Class
