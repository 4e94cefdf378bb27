<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kelompok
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
        Me.bsKelompok = New System.Windows.Forms.BindingSource(Me.components)
        Me.errKelompok = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipKelompok = New System.Windows.Forms.ToolStrip()
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton()
        Me.tipHapus = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTutup = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grdKelompok = New System.Windows.Forms.DataGridView()
        Me.txtKelompok = New System.Windows.Forms.TextBox()
        Me.lblKelompok = New System.Windows.Forms.Label()
        CType(Me.bsKelompok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errKelompok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipKelompok.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdKelompok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errKelompok
        '
        Me.errKelompok.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errKelompok.ContainerControl = Me
        '
        'tipKelompok
        '
        Me.tipKelompok.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipKelompok.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipKelompok.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipKelompok.Location = New System.Drawing.Point(0, 0)
        Me.tipKelompok.Name = "tipKelompok"
        Me.tipKelompok.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipKelompok.Size = New System.Drawing.Size(619, 25)
        Me.tipKelompok.TabIndex = 8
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grdKelompok)
        Me.Panel1.Controls.Add(Me.txtKelompok)
        Me.Panel1.Controls.Add(Me.lblKelompok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 432)
        Me.Panel1.TabIndex = 9
        '
        'grdKelompok
        '
        Me.grdKelompok.AllowUserToAddRows = False
        Me.grdKelompok.AllowUserToDeleteRows = False
        Me.grdKelompok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdKelompok.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdKelompok.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdKelompok.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdKelompok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdKelompok.Location = New System.Drawing.Point(32, 68)
        Me.grdKelompok.Name = "grdKelompok"
        Me.grdKelompok.ReadOnly = True
        Me.grdKelompok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdKelompok.Size = New System.Drawing.Size(556, 333)
        Me.grdKelompok.TabIndex = 7
        '
        'txtKelompok
        '
        Me.txtKelompok.Location = New System.Drawing.Point(252, 30)
        Me.txtKelompok.MaxLength = 50
        Me.txtKelompok.Name = "txtKelompok"
        Me.txtKelompok.Size = New System.Drawing.Size(200, 20)
        Me.txtKelompok.TabIndex = 6
        '
        'lblKelompok
        '
        Me.lblKelompok.AutoSize = True
        Me.lblKelompok.Location = New System.Drawing.Point(29, 30)
        Me.lblKelompok.Name = "lblKelompok"
        Me.lblKelompok.Size = New System.Drawing.Size(54, 13)
        Me.lblKelompok.TabIndex = 5
        Me.lblKelompok.Text = "Kelompok"
        '
        'Kelompok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tipKelompok)
        Me.Name = "Kelompok"
        Me.Size = New System.Drawing.Size(619, 457)
        CType(Me.bsKelompok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errKelompok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipKelompok.ResumeLayout(False)
        Me.tipKelompok.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdKelompok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bsKelompok As System.Windows.Forms.BindingSource
    Friend WithEvents errKelompok As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tipKelompok As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdKelompok As System.Windows.Forms.DataGridView
    Friend WithEvents txtKelompok As System.Windows.Forms.TextBox
    Friend WithEvents lblKelompok As System.Windows.Forms.Label

End Class
