<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HargaPencarian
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
        Me.lblHargaMaximal = New System.Windows.Forms.Label
        Me.txtHargaMaximal = New System.Windows.Forms.TextBox
        Me.txtHargaMinimal = New System.Windows.Forms.TextBox
        Me.lblHargaMinimal = New System.Windows.Forms.Label
        Me.grdHargaPencarian = New System.Windows.Forms.DataGridView
        Me.txtKeterangan = New System.Windows.Forms.TextBox
        Me.lblKeterangan = New System.Windows.Forms.Label
        Me.bsHargaPencarian = New System.Windows.Forms.BindingSource(Me.components)
        Me.errHargaPencarian = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipHargaPencarian = New System.Windows.Forms.ToolStrip
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.Listrik_Fill_Panel.SuspendLayout()
        CType(Me.grdHargaPencarian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsHargaPencarian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errHargaPencarian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipHargaPencarian.SuspendLayout()
        Me.SuspendLayout()
        '
        'Listrik_Fill_Panel
        '
        Me.Listrik_Fill_Panel.Controls.Add(Me.lblHargaMaximal)
        Me.Listrik_Fill_Panel.Controls.Add(Me.txtHargaMaximal)
        Me.Listrik_Fill_Panel.Controls.Add(Me.txtHargaMinimal)
        Me.Listrik_Fill_Panel.Controls.Add(Me.lblHargaMinimal)
        Me.Listrik_Fill_Panel.Controls.Add(Me.grdHargaPencarian)
        Me.Listrik_Fill_Panel.Controls.Add(Me.txtKeterangan)
        Me.Listrik_Fill_Panel.Controls.Add(Me.lblKeterangan)
        Me.Listrik_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Listrik_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Listrik_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Listrik_Fill_Panel.Name = "Listrik_Fill_Panel"
        Me.Listrik_Fill_Panel.Size = New System.Drawing.Size(625, 542)
        Me.Listrik_Fill_Panel.TabIndex = 0
        '
        'lblHargaMaximal
        '
        Me.lblHargaMaximal.AutoSize = True
        Me.lblHargaMaximal.Location = New System.Drawing.Point(32, 84)
        Me.lblHargaMaximal.Name = "lblHargaMaximal"
        Me.lblHargaMaximal.Size = New System.Drawing.Size(77, 13)
        Me.lblHargaMaximal.TabIndex = 8
        Me.lblHargaMaximal.Text = "Harga Maximal"
        '
        'txtHargaMaximal
        '
        Me.txtHargaMaximal.Location = New System.Drawing.Point(248, 84)
        Me.txtHargaMaximal.MaxLength = 12
        Me.txtHargaMaximal.Name = "txtHargaMaximal"
        Me.txtHargaMaximal.Size = New System.Drawing.Size(200, 20)
        Me.txtHargaMaximal.TabIndex = 7
        Me.txtHargaMaximal.Text = "0"
        '
        'txtHargaMinimal
        '
        Me.txtHargaMinimal.Location = New System.Drawing.Point(248, 57)
        Me.txtHargaMinimal.MaxLength = 12
        Me.txtHargaMinimal.Name = "txtHargaMinimal"
        Me.txtHargaMinimal.Size = New System.Drawing.Size(200, 20)
        Me.txtHargaMinimal.TabIndex = 6
        Me.txtHargaMinimal.Text = "0"
        '
        'lblHargaMinimal
        '
        Me.lblHargaMinimal.AutoSize = True
        Me.lblHargaMinimal.Location = New System.Drawing.Point(32, 57)
        Me.lblHargaMinimal.Name = "lblHargaMinimal"
        Me.lblHargaMinimal.Size = New System.Drawing.Size(74, 13)
        Me.lblHargaMinimal.TabIndex = 5
        Me.lblHargaMinimal.Text = "Harga Minimal"
        '
        'grdHargaPencarian
        '
        Me.grdHargaPencarian.AllowUserToAddRows = False
        Me.grdHargaPencarian.AllowUserToDeleteRows = False
        Me.grdHargaPencarian.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdHargaPencarian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdHargaPencarian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdHargaPencarian.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdHargaPencarian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHargaPencarian.Location = New System.Drawing.Point(35, 123)
        Me.grdHargaPencarian.Name = "grdHargaPencarian"
        Me.grdHargaPencarian.ReadOnly = True
        Me.grdHargaPencarian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdHargaPencarian.Size = New System.Drawing.Size(560, 391)
        Me.grdHargaPencarian.TabIndex = 4
        '
        'txtKeterangan
        '
        Me.txtKeterangan.Location = New System.Drawing.Point(248, 30)
        Me.txtKeterangan.MaxLength = 50
        Me.txtKeterangan.Name = "txtKeterangan"
        Me.txtKeterangan.Size = New System.Drawing.Size(200, 20)
        Me.txtKeterangan.TabIndex = 3
        '
        'lblKeterangan
        '
        Me.lblKeterangan.AutoSize = True
        Me.lblKeterangan.Location = New System.Drawing.Point(32, 30)
        Me.lblKeterangan.Name = "lblKeterangan"
        Me.lblKeterangan.Size = New System.Drawing.Size(87, 13)
        Me.lblKeterangan.TabIndex = 2
        Me.lblKeterangan.Text = "Harga Pencarian"
        '
        'errHargaPencarian
        '
        Me.errHargaPencarian.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errHargaPencarian.ContainerControl = Me
        '
        'tipHargaPencarian
        '
        Me.tipHargaPencarian.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipHargaPencarian.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipHargaPencarian.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipHargaPencarian.Location = New System.Drawing.Point(0, 0)
        Me.tipHargaPencarian.Name = "tipHargaPencarian"
        Me.tipHargaPencarian.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipHargaPencarian.Size = New System.Drawing.Size(625, 25)
        Me.tipHargaPencarian.TabIndex = 7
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
        'HargaPencarian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Listrik_Fill_Panel)
        Me.Controls.Add(Me.tipHargaPencarian)
        Me.Name = "HargaPencarian"
        Me.Size = New System.Drawing.Size(625, 567)
        Me.Listrik_Fill_Panel.ResumeLayout(False)
        Me.Listrik_Fill_Panel.PerformLayout()
        CType(Me.grdHargaPencarian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsHargaPencarian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errHargaPencarian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipHargaPencarian.ResumeLayout(False)
        Me.tipHargaPencarian.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Listrik_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblKeterangan As System.Windows.Forms.Label
    Friend WithEvents bsHargaPencarian As System.Windows.Forms.BindingSource
    Friend WithEvents errHargaPencarian As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtKeterangan As System.Windows.Forms.TextBox
    Friend WithEvents grdHargaPencarian As System.Windows.Forms.DataGridView
    Friend WithEvents tipHargaPencarian As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHargaMaximal As System.Windows.Forms.Label
    Friend WithEvents txtHargaMaximal As System.Windows.Forms.TextBox
    Friend WithEvents txtHargaMinimal As System.Windows.Forms.TextBox
    Friend WithEvents lblHargaMinimal As System.Windows.Forms.Label

End Class
