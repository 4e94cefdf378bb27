<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.errLogin = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipLogin = New System.Windows.Forms.ToolStrip
        Me.tipFile = New System.Windows.Forms.ToolStripDropDownButton
        Me.tipKeluar = New System.Windows.Forms.ToolStripMenuItem
        Me.tipBantuan = New System.Windows.Forms.ToolStripDropDownButton
        Me.tipTentangSoftware = New System.Windows.Forms.ToolStripMenuItem
        Me.tipBeliSoftware = New System.Windows.Forms.ToolStripMenuItem
        Me.tipWebsiteVelberex = New System.Windows.Forms.ToolStripMenuItem
        Me.picLogin = New System.Windows.Forms.PictureBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblUsername = New System.Windows.Forms.Label
        CType(Me.errLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipLogin.SuspendLayout()
        CType(Me.picLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errLogin
        '
        Me.errLogin.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errLogin.ContainerControl = Me
        '
        'tipLogin
        '
        Me.tipLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipLogin.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipLogin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipFile, Me.tipBantuan})
        Me.tipLogin.Location = New System.Drawing.Point(0, 0)
        Me.tipLogin.Name = "tipLogin"
        Me.tipLogin.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipLogin.Size = New System.Drawing.Size(699, 25)
        Me.tipLogin.TabIndex = 5
        Me.tipLogin.Text = "ToolStrip1"
        '
        'tipFile
        '
        Me.tipFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipKeluar})
        Me.tipFile.Image = My.Resources.Resources.monitor
        Me.tipFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipFile.Name = "tipFile"
        Me.tipFile.Size = New System.Drawing.Size(52, 22)
        Me.tipFile.Text = "File"
        '
        'tipKeluar
        '
        Me.tipKeluar.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipKeluar.Image = My.Resources.Resources.door_out
        Me.tipKeluar.Name = "tipKeluar"
        Me.tipKeluar.Size = New System.Drawing.Size(115, 22)
        Me.tipKeluar.Text = "Keluar"
        '
        'tipBantuan
        '
        Me.tipBantuan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTentangSoftware, Me.tipBeliSoftware, Me.tipWebsiteVelberex})
        Me.tipBantuan.Image = My.Resources.Resources.help
        Me.tipBantuan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipBantuan.Name = "tipBantuan"
        Me.tipBantuan.Size = New System.Drawing.Size(76, 22)
        Me.tipBantuan.Text = "Bantuan"
        '
        'tipTentangSoftware
        '
        Me.tipTentangSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipTentangSoftware.Image = My.Resources.Resources.cd
        Me.tipTentangSoftware.Name = "tipTentangSoftware"
        Me.tipTentangSoftware.Size = New System.Drawing.Size(172, 22)
        Me.tipTentangSoftware.Text = "Tentang Software"
        '
        'tipBeliSoftware
        '
        Me.tipBeliSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipBeliSoftware.Image = My.Resources.Resources.telephone
        Me.tipBeliSoftware.Name = "tipBeliSoftware"
        Me.tipBeliSoftware.Size = New System.Drawing.Size(172, 22)
        Me.tipBeliSoftware.Text = "Beli Software"
        '
        'tipWebsiteVelberex
        '
        Me.tipWebsiteVelberex.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipWebsiteVelberex.Image = My.Resources.Resources.world
        Me.tipWebsiteVelberex.Name = "tipWebsiteVelberex"
        Me.tipWebsiteVelberex.Size = New System.Drawing.Size(172, 22)
        Me.tipWebsiteVelberex.Text = "Website Velberex"
        '
        'picLogin
        '
        Me.picLogin.Image = My.Resources.Resources.realestate_logo
        Me.picLogin.Location = New System.Drawing.Point(168, 111)
        Me.picLogin.Name = "picLogin"
        Me.picLogin.Size = New System.Drawing.Size(365, 105)
        Me.picLogin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogin.TabIndex = 15
        Me.picLogin.TabStop = False
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(311, 301)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 14
        Me.btnLogin.Text = "Login"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(311, 274)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(204, 20)
        Me.txtPassword.TabIndex = 13
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(311, 248)
        Me.txtUsername.MaxLength = 50
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(204, 20)
        Me.txtUsername.TabIndex = 12
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(165, 274)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 11
        Me.lblPassword.Text = "Password"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(165, 246)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(55, 13)
        Me.lblUsername.TabIndex = 10
        Me.lblUsername.Text = "Username"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(699, 434)
        Me.Controls.Add(Me.picLogin)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.tipLogin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogin"
        Me.Text = "RealEstate 6.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.errLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipLogin.ResumeLayout(False)
        Me.tipLogin.PerformLayout()
        CType(Me.picLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents errLogin As System.Windows.Forms.ErrorProvider
    Friend WithEvents tipLogin As System.Windows.Forms.ToolStrip
    Friend WithEvents picLogin As System.Windows.Forms.PictureBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents tipFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tipKeluar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipBantuan As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tipTentangSoftware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipWebsiteVelberex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipBeliSoftware As System.Windows.Forms.ToolStripMenuItem
End Class
