<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.tipRealestate = New System.Windows.Forms.ToolStrip
        Me.tipFile = New System.Windows.Forms.ToolStripDropDownButton
        Me.tipGantiUser = New System.Windows.Forms.ToolStripMenuItem
        Me.tipKeluar = New System.Windows.Forms.ToolStripMenuItem
        Me.tipProperti = New System.Windows.Forms.ToolStripButton
        Me.tipKontak = New System.Windows.Forms.ToolStripButton
        Me.tipKonfigurasi = New System.Windows.Forms.ToolStripButton
        Me.tipUser = New System.Windows.Forms.ToolStripButton
        Me.tipBantuan = New System.Windows.Forms.ToolStripDropDownButton
        Me.tipTentangSoftware = New System.Windows.Forms.ToolStripMenuItem
        Me.tipWebsiteVelberex = New System.Windows.Forms.ToolStripMenuItem
        Me.tipBeliSoftware = New System.Windows.Forms.ToolStripMenuItem
        Me.tipRealestate.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContent
        '
        Me.pnlContent.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 25)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(673, 446)
        Me.pnlContent.TabIndex = 0
        '
        'tipRealestate
        '
        Me.tipRealestate.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipRealestate.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipRealestate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipFile, Me.tipProperti, Me.tipKontak, Me.tipKonfigurasi, Me.tipUser, Me.tipBantuan})
        Me.tipRealestate.Location = New System.Drawing.Point(0, 0)
        Me.tipRealestate.Name = "tipRealestate"
        Me.tipRealestate.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipRealestate.Size = New System.Drawing.Size(673, 25)
        Me.tipRealestate.TabIndex = 5
        Me.tipRealestate.Text = "ToolStrip1"
        '
        'tipFile
        '
        Me.tipFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipGantiUser, Me.tipKeluar})
        Me.tipFile.Image = My.Resources.monitor
        Me.tipFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipFile.Name = "tipFile"
        Me.tipFile.Size = New System.Drawing.Size(52, 22)
        Me.tipFile.Text = "File"
        '
        'tipGantiUser
        '
        Me.tipGantiUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipGantiUser.Image = My.Resources.user_go
        Me.tipGantiUser.Name = "tipGantiUser"
        Me.tipGantiUser.Size = New System.Drawing.Size(135, 22)
        Me.tipGantiUser.Text = "Ganti User"
        '
        'tipKeluar
        '
        Me.tipKeluar.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipKeluar.Image = My.Resources.door_out
        Me.tipKeluar.Name = "tipKeluar"
        Me.tipKeluar.Size = New System.Drawing.Size(135, 22)
        Me.tipKeluar.Text = "Keluar"
        '
        'tipProperti
        '
        Me.tipProperti.Image = My.Resources.house
        Me.tipProperti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipProperti.Name = "tipProperti"
        Me.tipProperti.Size = New System.Drawing.Size(65, 22)
        Me.tipProperti.Text = "Properti"
        '
        'tipKontak
        '
        Me.tipKontak.Image = My.Resources.group
        Me.tipKontak.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipKontak.Name = "tipKontak"
        Me.tipKontak.Size = New System.Drawing.Size(60, 22)
        Me.tipKontak.Text = "Kontak"
        '
        'tipKonfigurasi
        '
        Me.tipKonfigurasi.Image = My.Resources.wrench
        Me.tipKonfigurasi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipKonfigurasi.Name = "tipKonfigurasi"
        Me.tipKonfigurasi.Size = New System.Drawing.Size(80, 22)
        Me.tipKonfigurasi.Text = "Konfigurasi"
        '
        'tipUser
        '
        Me.tipUser.Image = My.Resources.user
        Me.tipUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipUser.Name = "tipUser"
        Me.tipUser.Size = New System.Drawing.Size(49, 22)
        Me.tipUser.Text = "User"
        '
        'tipBantuan
        '
        Me.tipBantuan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTentangSoftware, Me.tipBeliSoftware, Me.tipWebsiteVelberex})
        Me.tipBantuan.Image = My.Resources.help
        Me.tipBantuan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipBantuan.Name = "tipBantuan"
        Me.tipBantuan.Size = New System.Drawing.Size(76, 22)
        Me.tipBantuan.Text = "Bantuan"
        '
        'tipTentangSoftware
        '
        Me.tipTentangSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipTentangSoftware.Image = My.Resources.cd
        Me.tipTentangSoftware.Name = "tipTentangSoftware"
        Me.tipTentangSoftware.Size = New System.Drawing.Size(172, 22)
        Me.tipTentangSoftware.Text = "Tentang Software"
        '
        'tipWebsiteVelberex
        '
        Me.tipWebsiteVelberex.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipWebsiteVelberex.Image = My.Resources.world
        Me.tipWebsiteVelberex.Name = "tipWebsiteVelberex"
        Me.tipWebsiteVelberex.Size = New System.Drawing.Size(172, 22)
        Me.tipWebsiteVelberex.Text = "Website Velberex"
        '
        'tipBeliSoftware
        '
        Me.tipBeliSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipBeliSoftware.Image = My.Resources.telephone
        Me.tipBeliSoftware.Name = "tipBeliSoftware"
        Me.tipBeliSoftware.Size = New System.Drawing.Size(172, 22)
        Me.tipBeliSoftware.Text = "Beli Software"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(673, 471)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.tipRealestate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RealEstate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tipRealestate.ResumeLayout(False)
        Me.tipRealestate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents tipRealestate As System.Windows.Forms.ToolStrip
    Friend WithEvents tipProperti As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipKontak As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipKonfigurasi As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tipKeluar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipBantuan As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tipTentangSoftware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipWebsiteVelberex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipGantiUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipBeliSoftware As System.Windows.Forms.ToolStripMenuItem

End Class
