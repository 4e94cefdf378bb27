<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hadap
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
        Me.errHadap = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bsHadap = New System.Windows.Forms.BindingSource(Me.components)
        Me.tipHadap = New System.Windows.Forms.ToolStrip
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.Hadap_Fill_Panel = New System.Windows.Forms.Panel
        Me.grdHadap = New System.Windows.Forms.DataGridView
        Me.txtHadap = New System.Windows.Forms.TextBox
        Me.lblHadap = New System.Windows.Forms.Label
        CType(Me.errHadap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsHadap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipHadap.SuspendLayout()
        Me.Hadap_Fill_Panel.SuspendLayout()
        CType(Me.grdHadap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errHadap
        '
        Me.errHadap.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errHadap.ContainerControl = Me
        '
        'tipHadap
        '
        Me.tipHadap.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipHadap.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipHadap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipHadap.Location = New System.Drawing.Point(0, 0)
        Me.tipHadap.Name = "tipHadap"
        Me.tipHadap.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipHadap.Size = New System.Drawing.Size(537, 25)
        Me.tipHadap.TabIndex = 7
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
        'Hadap_Fill_Panel
        '
        Me.Hadap_Fill_Panel.Controls.Add(Me.grdHadap)
        Me.Hadap_Fill_Panel.Controls.Add(Me.txtHadap)
        Me.Hadap_Fill_Panel.Controls.Add(Me.lblHadap)
        Me.Hadap_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hadap_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.Hadap_Fill_Panel.Name = "Hadap_Fill_Panel"
        Me.Hadap_Fill_Panel.Size = New System.Drawing.Size(537, 423)
        Me.Hadap_Fill_Panel.TabIndex = 8
        '
        'grdHadap
        '
        Me.grdHadap.AllowUserToAddRows = False
        Me.grdHadap.AllowUserToDeleteRows = False
        Me.grdHadap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdHadap.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdHadap.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdHadap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdHadap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHadap.Location = New System.Drawing.Point(32, 64)
        Me.grdHadap.Name = "grdHadap"
        Me.grdHadap.ReadOnly = True
        Me.grdHadap.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdHadap.Size = New System.Drawing.Size(474, 332)
        Me.grdHadap.TabIndex = 10
        '
        'txtHadap
        '
        Me.txtHadap.Location = New System.Drawing.Point(247, 29)
        Me.txtHadap.MaxLength = 50
        Me.txtHadap.Name = "txtHadap"
        Me.txtHadap.Size = New System.Drawing.Size(200, 20)
        Me.txtHadap.TabIndex = 9
        '
        'lblHadap
        '
        Me.lblHadap.AutoSize = True
        Me.lblHadap.Location = New System.Drawing.Point(29, 32)
        Me.lblHadap.Name = "lblHadap"
        Me.lblHadap.Size = New System.Drawing.Size(39, 13)
        Me.lblHadap.TabIndex = 8
        Me.lblHadap.Text = "Hadap"
        '
        'Hadap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Hadap_Fill_Panel)
        Me.Controls.Add(Me.tipHadap)
        Me.Name = "Hadap"
        Me.Size = New System.Drawing.Size(537, 448)
        CType(Me.errHadap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsHadap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipHadap.ResumeLayout(False)
        Me.tipHadap.PerformLayout()
        Me.Hadap_Fill_Panel.ResumeLayout(False)
        Me.Hadap_Fill_Panel.PerformLayout()
        CType(Me.grdHadap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents errHadap As System.Windows.Forms.ErrorProvider
    Friend WithEvents bsHadap As System.Windows.Forms.BindingSource
    Friend WithEvents tipHadap As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents Hadap_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents grdHadap As System.Windows.Forms.DataGridView
    Friend WithEvents txtHadap As System.Windows.Forms.TextBox
    Friend WithEvents lblHadap As System.Windows.Forms.Label

End Class
