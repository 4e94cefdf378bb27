<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tipe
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
        Me.Tipe_Fill_Panel = New System.Windows.Forms.Panel()
        Me.grdTipe = New System.Windows.Forms.DataGridView()
        Me.txtTipe = New System.Windows.Forms.TextBox()
        Me.lblTipe = New System.Windows.Forms.Label()
        Me.errTipe = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsTipe = New System.Windows.Forms.BindingSource(Me.components)
        Me.tipTipe = New System.Windows.Forms.ToolStrip()
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton()
        Me.tipHapus = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipTutup = New System.Windows.Forms.ToolStripButton()
        Me.Tipe_Fill_Panel.SuspendLayout()
        CType(Me.grdTipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errTipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTipe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipTipe.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tipe_Fill_Panel
        '
        Me.Tipe_Fill_Panel.Controls.Add(Me.grdTipe)
        Me.Tipe_Fill_Panel.Controls.Add(Me.txtTipe)
        Me.Tipe_Fill_Panel.Controls.Add(Me.lblTipe)
        Me.Tipe_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Tipe_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tipe_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Tipe_Fill_Panel.Name = "Tipe_Fill_Panel"
        Me.Tipe_Fill_Panel.Size = New System.Drawing.Size(594, 548)
        Me.Tipe_Fill_Panel.TabIndex = 0
        '
        'grdTipe
        '
        Me.grdTipe.AllowUserToAddRows = False
        Me.grdTipe.AllowUserToDeleteRows = False
        Me.grdTipe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTipe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdTipe.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdTipe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTipe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTipe.Location = New System.Drawing.Point(34, 66)
        Me.grdTipe.Name = "grdTipe"
        Me.grdTipe.ReadOnly = True
        Me.grdTipe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTipe.Size = New System.Drawing.Size(527, 454)
        Me.grdTipe.TabIndex = 4
        '
        'txtTipe
        '
        Me.txtTipe.Location = New System.Drawing.Point(250, 30)
        Me.txtTipe.MaxLength = 50
        Me.txtTipe.Name = "txtTipe"
        Me.txtTipe.Size = New System.Drawing.Size(200, 20)
        Me.txtTipe.TabIndex = 3
        '
        'lblTipe
        '
        Me.lblTipe.AutoSize = True
        Me.lblTipe.Location = New System.Drawing.Point(31, 30)
        Me.lblTipe.Name = "lblTipe"
        Me.lblTipe.Size = New System.Drawing.Size(28, 13)
        Me.lblTipe.TabIndex = 0
        Me.lblTipe.Text = "Tipe"
        '
        'errTipe
        '
        Me.errTipe.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errTipe.ContainerControl = Me
        '
        'tipTipe
        '
        Me.tipTipe.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipTipe.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipTipe.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipTipe.Location = New System.Drawing.Point(0, 0)
        Me.tipTipe.Name = "tipTipe"
        Me.tipTipe.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipTipe.Size = New System.Drawing.Size(594, 25)
        Me.tipTipe.TabIndex = 7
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
        'Tipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Tipe_Fill_Panel)
        Me.Controls.Add(Me.tipTipe)
        Me.Name = "Tipe"
        Me.Size = New System.Drawing.Size(594, 573)
        Me.Tipe_Fill_Panel.ResumeLayout(False)
        Me.Tipe_Fill_Panel.PerformLayout()
        CType(Me.grdTipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errTipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTipe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipTipe.ResumeLayout(False)
        Me.tipTipe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tipe_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblTipe As System.Windows.Forms.Label
    Friend WithEvents errTipe As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsTipe As System.Windows.Forms.BindingSource
    Friend WithEvents txtTipe As System.Windows.Forms.TextBox
    Friend WithEvents grdTipe As System.Windows.Forms.DataGridView
    Friend WithEvents tipTipe As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton

End Class
