<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class [User]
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
        Me.User_Fill_Panel = New System.Windows.Forms.Panel
        Me.grdUser = New System.Windows.Forms.DataGridView
        Me.cboKelompokUser = New System.Windows.Forms.ComboBox
        Me.txtPassword2 = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtNama = New System.Windows.Forms.TextBox
        Me.lblPassword2 = New System.Windows.Forms.Label
        Me.lblKelompokUser = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblUsername = New System.Windows.Forms.Label
        Me.lblNama = New System.Windows.Forms.Label
        Me.bsKelompokUser = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsUser = New System.Windows.Forms.BindingSource(Me.components)
        Me.errUser = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipUser = New System.Windows.Forms.ToolStrip
        Me.tipTampilkanData = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTambah = New System.Windows.Forms.ToolStripButton
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton
        Me.tipHapus = New System.Windows.Forms.ToolStripButton
        Me.tipReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.User_Fill_Panel.SuspendLayout()
        CType(Me.grdUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsKelompokUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'User_Fill_Panel
        '
        Me.User_Fill_Panel.BackColor = System.Drawing.Color.AliceBlue
        Me.User_Fill_Panel.Controls.Add(Me.grdUser)
        Me.User_Fill_Panel.Controls.Add(Me.cboKelompokUser)
        Me.User_Fill_Panel.Controls.Add(Me.txtPassword2)
        Me.User_Fill_Panel.Controls.Add(Me.txtPassword)
        Me.User_Fill_Panel.Controls.Add(Me.txtUsername)
        Me.User_Fill_Panel.Controls.Add(Me.txtNama)
        Me.User_Fill_Panel.Controls.Add(Me.lblPassword2)
        Me.User_Fill_Panel.Controls.Add(Me.lblKelompokUser)
        Me.User_Fill_Panel.Controls.Add(Me.lblPassword)
        Me.User_Fill_Panel.Controls.Add(Me.lblUsername)
        Me.User_Fill_Panel.Controls.Add(Me.lblNama)
        Me.User_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.User_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.User_Fill_Panel.Name = "User_Fill_Panel"
        Me.User_Fill_Panel.Size = New System.Drawing.Size(657, 514)
        Me.User_Fill_Panel.TabIndex = 0
        '
        'grdUser
        '
        Me.grdUser.AllowUserToAddRows = False
        Me.grdUser.AllowUserToDeleteRows = False
        Me.grdUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdUser.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdUser.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdUser.Location = New System.Drawing.Point(31, 175)
        Me.grdUser.Name = "grdUser"
        Me.grdUser.ReadOnly = True
        Me.grdUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdUser.Size = New System.Drawing.Size(593, 311)
        Me.grdUser.TabIndex = 16
        '
        'cboKelompokUser
        '
        Me.cboKelompokUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKelompokUser.FormattingEnabled = True
        Me.cboKelompokUser.Location = New System.Drawing.Point(250, 137)
        Me.cboKelompokUser.Name = "cboKelompokUser"
        Me.cboKelompokUser.Size = New System.Drawing.Size(200, 21)
        Me.cboKelompokUser.TabIndex = 15
        '
        'txtPassword2
        '
        Me.txtPassword2.Location = New System.Drawing.Point(250, 110)
        Me.txtPassword2.MaxLength = 50
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword2.TabIndex = 14
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(250, 84)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.TabIndex = 13
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(250, 57)
        Me.txtUsername.MaxLength = 50
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(200, 20)
        Me.txtUsername.TabIndex = 12
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(250, 31)
        Me.txtNama.MaxLength = 50
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Size = New System.Drawing.Size(200, 20)
        Me.txtNama.TabIndex = 11
        '
        'lblPassword2
        '
        Me.lblPassword2.AutoSize = True
        Me.lblPassword2.Location = New System.Drawing.Point(28, 112)
        Me.lblPassword2.Name = "lblPassword2"
        Me.lblPassword2.Size = New System.Drawing.Size(57, 13)
        Me.lblPassword2.TabIndex = 10
        Me.lblPassword2.Text = "Pasword 2"
        '
        'lblKelompokUser
        '
        Me.lblKelompokUser.AutoSize = True
        Me.lblKelompokUser.Location = New System.Drawing.Point(28, 139)
        Me.lblKelompokUser.Name = "lblKelompokUser"
        Me.lblKelompokUser.Size = New System.Drawing.Size(79, 13)
        Me.lblKelompokUser.TabIndex = 8
        Me.lblKelompokUser.Text = "Kelompok User"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(28, 85)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 7
        Me.lblPassword.Text = "Password"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(28, 58)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(55, 13)
        Me.lblUsername.TabIndex = 6
        Me.lblUsername.Text = "Username"
        '
        'lblNama
        '
        Me.lblNama.AutoSize = True
        Me.lblNama.Location = New System.Drawing.Point(28, 31)
        Me.lblNama.Name = "lblNama"
        Me.lblNama.Size = New System.Drawing.Size(35, 13)
        Me.lblNama.TabIndex = 5
        Me.lblNama.Text = "Nama"
        '
        'errUser
        '
        Me.errUser.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errUser.ContainerControl = Me
        '
        'tipUser
        '
        Me.tipUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipUser.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTampilkanData, Me.ToolStripSeparator1, Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset, Me.ToolStripSeparator2, Me.tipTutup})
        Me.tipUser.Location = New System.Drawing.Point(0, 0)
        Me.tipUser.Name = "tipUser"
        Me.tipUser.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipUser.Size = New System.Drawing.Size(657, 25)
        Me.tipUser.TabIndex = 7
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
        'User
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.User_Fill_Panel)
        Me.Controls.Add(Me.tipUser)
        Me.Name = "User"
        Me.Size = New System.Drawing.Size(657, 539)
        Me.User_Fill_Panel.ResumeLayout(False)
        Me.User_Fill_Panel.PerformLayout()
        CType(Me.grdUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsKelompokUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipUser.ResumeLayout(False)
        Me.tipUser.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents User_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents lblKelompokUser As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents lblNama As System.Windows.Forms.Label
    Friend WithEvents bsKelompokUser As System.Windows.Forms.BindingSource
    Friend WithEvents lblPassword2 As System.Windows.Forms.Label
    Friend WithEvents bsUser As System.Windows.Forms.BindingSource
    Friend WithEvents errUser As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtNama As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents cboKelompokUser As System.Windows.Forms.ComboBox
    Friend WithEvents grdUser As System.Windows.Forms.DataGridView
    Friend WithEvents tipUser As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTampilkanData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton

End Class
