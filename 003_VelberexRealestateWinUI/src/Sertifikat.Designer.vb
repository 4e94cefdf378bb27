<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sertifikat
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
        Me.Sertifikat_Fill_Panel = New System.Windows.Forms.Panel
        Me.grdSertifikat = New System.Windows.Forms.DataGridView
        Me.txtSertifikat = New System.Windows.Forms.TextBox
        Me.lblSertifikat = New System.Windows.Forms.Label
        Me.errSertifikat = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsSertifikat = New System.Windows.Forms.BindingSource(Me.components)
        Me.tipSertifikat = New System.Windows.Forms.ToolStrip
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.Sertifikat_Fill_Panel.SuspendLayout()
        CType(Me.grdSertifikat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errSertifikat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSertifikat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipSertifikat.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sertifikat_Fill_Panel
        '
        Me.Sertifikat_Fill_Panel.Controls.Add(Me.grdSertifikat)
        Me.Sertifikat_Fill_Panel.Controls.Add(Me.txtSertifikat)
        Me.Sertifikat_Fill_Panel.Controls.Add(Me.lblSertifikat)
        Me.Sertifikat_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sertifikat_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sertifikat_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Sertifikat_Fill_Panel.Name = "Sertifikat_Fill_Panel"
        Me.Sertifikat_Fill_Panel.Size = New System.Drawing.Size(506, 427)
        Me.Sertifikat_Fill_Panel.TabIndex = 0
        '
        'grdSertifikat
        '
        Me.grdSertifikat.AllowUserToAddRows = False
        Me.grdSertifikat.AllowUserToDeleteRows = False
        Me.grdSertifikat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSertifikat.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdSertifikat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdSertifikat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdSertifikat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSertifikat.Location = New System.Drawing.Point(31, 65)
        Me.grdSertifikat.Name = "grdSertifikat"
        Me.grdSertifikat.ReadOnly = True
        Me.grdSertifikat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSertifikat.Size = New System.Drawing.Size(445, 335)
        Me.grdSertifikat.TabIndex = 4
        '
        'txtSertifikat
        '
        Me.txtSertifikat.Location = New System.Drawing.Point(252, 30)
        Me.txtSertifikat.MaxLength = 50
        Me.txtSertifikat.Name = "txtSertifikat"
        Me.txtSertifikat.Size = New System.Drawing.Size(200, 20)
        Me.txtSertifikat.TabIndex = 3
        '
        'lblSertifikat
        '
        Me.lblSertifikat.AutoSize = True
        Me.lblSertifikat.Location = New System.Drawing.Point(28, 30)
        Me.lblSertifikat.Name = "lblSertifikat"
        Me.lblSertifikat.Size = New System.Drawing.Size(48, 13)
        Me.lblSertifikat.TabIndex = 0
        Me.lblSertifikat.Text = "Sertifikat"
        '
        'errSertifikat
        '
        Me.errSertifikat.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errSertifikat.ContainerControl = Me
        '
        'tipSertifikat
        '
        Me.tipSertifikat.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipSertifikat.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipSertifikat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipSertifikat.Location = New System.Drawing.Point(0, 0)
        Me.tipSertifikat.Name = "tipSertifikat"
        Me.tipSertifikat.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipSertifikat.Size = New System.Drawing.Size(506, 25)
        Me.tipSertifikat.TabIndex = 7
        '
        'tipTampilkanData
        '
        Me.tipTampilkanData.Image = Global.Velberex.Realestate.Win.UI.My.Resources.Resources.application_form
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
        Me.tipTambah.Image = Global.Velberex.Realestate.Win.UI.My.Resources.Resources.add
        Me.tipTambah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTambah.Name = "tipTambah"
        Me.tipTambah.Size = New System.Drawing.Size(65, 22)
        Me.tipTambah.Text = "Tambah"
        '
        'tipSimpan
        '
        Me.tipSimpan.Enabled = False
        Me.tipSimpan.Image = Global.Velberex.Realestate.Win.UI.My.Resources.Resources.disk
        Me.tipSimpan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipSimpan.Name = "tipSimpan"
        Me.tipSimpan.Size = New System.Drawing.Size(61, 22)
        Me.tipSimpan.Text = "Simpan"
        '
        'tipHapus
        '
        Me.tipHapus.Enabled = False
        Me.tipHapus.Image = Global.Velberex.Realestate.Win.UI.My.Resources.Resources.delete
        Me.tipHapus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipHapus.Name = "tipHapus"
        Me.tipHapus.Size = New System.Drawing.Size(57, 22)
        Me.tipHapus.Text = "Hapus"
        '
        'tipReset
        '
        Me.tipReset.Image = Global.Velberex.Realestate.Win.UI.My.Resources.Resources.arrow_refresh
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
        Me.tipTutup.Image = Global.Velberex.Realestate.Win.UI.My.Resources.Resources.door_out
        Me.tipTutup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTutup.Name = "tipTutup"
        Me.tipTutup.Size = New System.Drawing.Size(55, 22)
        Me.tipTutup.Text = "Tutup"
        '
        'Sertifikat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Sertifikat_Fill_Panel)
        Me.Controls.Add(Me.tipSertifikat)
        Me.Name = "Sertifikat"
        Me.Size = New System.Drawing.Size(506, 452)
        Me.Sertifikat_Fill_Panel.ResumeLayout(False)
        Me.Sertifikat_Fill_Panel.PerformLayout()
        CType(Me.grdSertifikat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errSertifikat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSertifikat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipSertifikat.ResumeLayout(False)
        Me.tipSertifikat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Sertifikat_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblSertifikat As System.Windows.Forms.Label
    Friend WithEvents errSertifikat As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsSertifikat As System.Windows.Forms.BindingSource
    Friend WithEvents txtSertifikat As System.Windows.Forms.TextBox
    Friend WithEvents grdSertifikat As System.Windows.Forms.DataGridView
    Friend WithEvents tipSertifikat As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
End Class
