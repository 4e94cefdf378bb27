<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Video
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Video))
        Me.video_Fill_Panel = New System.Windows.Forms.Panel()
        Me.video_Fill_Panel_Fill_Panel = New System.Windows.Forms.Panel()
        Me.grdVideo = New System.Windows.Forms.DataGridView()
        Me.btnVideo = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.txtNama = New System.Windows.Forms.TextBox()
        Me.lblLokasi = New System.Windows.Forms.Label()
        Me.lblNama = New System.Windows.Forms.Label()
        Me.wmpVideo = New AxWMPLib.AxWindowsMediaPlayer()
        Me.bsVideo = New System.Windows.Forms.BindingSource(Me.components)
        Me.opDlgVideo = New System.Windows.Forms.OpenFileDialog()
        Me.errVideo = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tipVideo = New System.Windows.Forms.ToolStrip()
        Me.tipTambah = New System.Windows.Forms.ToolStripButton()
        Me.tipSimpan = New System.Windows.Forms.ToolStripButton()
        Me.tipHapus = New System.Windows.Forms.ToolStripButton()
        Me.tipReset = New System.Windows.Forms.ToolStripButton()
        Me.video_Fill_Panel.SuspendLayout()
        Me.video_Fill_Panel_Fill_Panel.SuspendLayout()
        CType(Me.grdVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tipVideo.SuspendLayout()
        Me.SuspendLayout()
        '
        'video_Fill_Panel
        '
        Me.video_Fill_Panel.Controls.Add(Me.video_Fill_Panel_Fill_Panel)
        Me.video_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.video_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.video_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.video_Fill_Panel.Name = "video_Fill_Panel"
        Me.video_Fill_Panel.Size = New System.Drawing.Size(632, 534)
        Me.video_Fill_Panel.TabIndex = 0
        '
        'video_Fill_Panel_Fill_Panel
        '
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.grdVideo)
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.btnVideo)
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.txtPath)
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.txtNama)
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.lblLokasi)
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.lblNama)
        Me.video_Fill_Panel_Fill_Panel.Controls.Add(Me.wmpVideo)
        Me.video_Fill_Panel_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.video_Fill_Panel_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.video_Fill_Panel_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.video_Fill_Panel_Fill_Panel.Name = "video_Fill_Panel_Fill_Panel"
        Me.video_Fill_Panel_Fill_Panel.Size = New System.Drawing.Size(632, 534)
        Me.video_Fill_Panel_Fill_Panel.TabIndex = 0
        '
        'grdVideo
        '
        Me.grdVideo.AllowUserToAddRows = False
        Me.grdVideo.AllowUserToDeleteRows = False
        Me.grdVideo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdVideo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdVideo.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdVideo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdVideo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdVideo.Location = New System.Drawing.Point(355, 49)
        Me.grdVideo.Name = "grdVideo"
        Me.grdVideo.ReadOnly = True
        Me.grdVideo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdVideo.Size = New System.Drawing.Size(240, 452)
        Me.grdVideo.TabIndex = 77
        '
        'btnVideo
        '
        Me.btnVideo.Location = New System.Drawing.Point(294, 87)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Size = New System.Drawing.Size(32, 23)
        Me.btnVideo.TabIndex = 76
        Me.btnVideo.Text = "..."
        Me.btnVideo.UseVisualStyleBackColor = True
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(35, 87)
        Me.txtPath.MaxLength = 255
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(252, 20)
        Me.txtPath.TabIndex = 75
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(35, 49)
        Me.txtNama.MaxLength = 50
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Size = New System.Drawing.Size(291, 20)
        Me.txtNama.TabIndex = 74
        '
        'lblLokasi
        '
        Me.lblLokasi.AutoSize = True
        Me.lblLokasi.Location = New System.Drawing.Point(32, 73)
        Me.lblLokasi.Name = "lblLokasi"
        Me.lblLokasi.Size = New System.Drawing.Size(34, 13)
        Me.lblLokasi.TabIndex = 73
        Me.lblLokasi.Text = "Video"
        '
        'lblNama
        '
        Me.lblNama.AutoSize = True
        Me.lblNama.Location = New System.Drawing.Point(32, 33)
        Me.lblNama.Name = "lblNama"
        Me.lblNama.Size = New System.Drawing.Size(35, 13)
        Me.lblNama.TabIndex = 72
        Me.lblNama.Text = "Nama"
        '
        'wmpVideo
        '
        Me.wmpVideo.Enabled = True
        Me.wmpVideo.Location = New System.Drawing.Point(35, 116)
        Me.wmpVideo.Name = "wmpVideo"
        Me.wmpVideo.OcxState = CType(resources.GetObject("wmpVideo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpVideo.Size = New System.Drawing.Size(291, 261)
        Me.wmpVideo.TabIndex = 68
        '
        'opDlgVideo
        '
        Me.opDlgVideo.FileName = "OpenFileDialog1"
        '
        'errVideo
        '
        Me.errVideo.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errVideo.ContainerControl = Me
        '
        'tipVideo
        '
        Me.tipVideo.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipVideo.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipVideo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipTambah, Me.tipSimpan, Me.tipHapus, Me.tipReset})
        Me.tipVideo.Location = New System.Drawing.Point(0, 0)
        Me.tipVideo.Name = "tipVideo"
        Me.tipVideo.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipVideo.Size = New System.Drawing.Size(632, 25)
        Me.tipVideo.TabIndex = 7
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
        'Video
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.tipVideo)
        Me.Controls.Add(Me.video_Fill_Panel)
        Me.Name = "Video"
        Me.Size = New System.Drawing.Size(632, 534)
        Me.video_Fill_Panel.ResumeLayout(False)
        Me.video_Fill_Panel_Fill_Panel.ResumeLayout(False)
        Me.video_Fill_Panel_Fill_Panel.PerformLayout()
        CType(Me.grdVideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpVideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsVideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tipVideo.ResumeLayout(False)
        Me.tipVideo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents video_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents wmpVideo As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents lblLokasi As System.Windows.Forms.Label
    Friend WithEvents lblNama As System.Windows.Forms.Label
    Friend WithEvents bsVideo As System.Windows.Forms.BindingSource
    Friend WithEvents opDlgVideo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents errVideo As System.Windows.Forms.ErrorProvider
    Friend WithEvents video_Fill_Panel_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents txtNama As System.Windows.Forms.TextBox
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnVideo As System.Windows.Forms.Button
    Friend WithEvents grdVideo As System.Windows.Forms.DataGridView
    Friend WithEvents tipVideo As System.Windows.Forms.ToolStrip
    Friend WithEvents tipTambah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSimpan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHapus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipReset As System.Windows.Forms.ToolStripButton

End Class
