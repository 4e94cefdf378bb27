<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropertiDetail
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tipPropertiDetail = New System.Windows.Forms.ToolStrip
        Me.tipProperti = New System.Windows.Forms.ToolStripButton
        Me.tipGambar = New System.Windows.Forms.ToolStripButton
        Me.tipVideo = New System.Windows.Forms.ToolStripButton
        Me.tipDenah = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.tipPropertiDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'tipPropertiDetail
        '
        Me.tipPropertiDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipPropertiDetail.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipPropertiDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipProperti, Me.tipGambar, Me.tipVideo, Me.tipDenah, Me.ToolStripSeparator1, Me.tipTutup})
        Me.tipPropertiDetail.Location = New System.Drawing.Point(0, 0)
        Me.tipPropertiDetail.Name = "tipPropertiDetail"
        Me.tipPropertiDetail.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipPropertiDetail.Size = New System.Drawing.Size(520, 25)
        Me.tipPropertiDetail.TabIndex = 0
        Me.tipPropertiDetail.Text = "ToolStrip1"
        '
        'tipProperti
        '
        Me.tipProperti.Image = My.Resources.Resources.house
        Me.tipProperti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipProperti.Name = "tipProperti"
        Me.tipProperti.Size = New System.Drawing.Size(65, 22)
        Me.tipProperti.Text = "Properti"
        '
        'tipGambar
        '
        Me.tipGambar.Image = My.Resources.Resources.camera
        Me.tipGambar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipGambar.Name = "tipGambar"
        Me.tipGambar.Size = New System.Drawing.Size(64, 22)
        Me.tipGambar.Text = "Gambar"
        '
        'tipVideo
        '
        Me.tipVideo.Image = My.Resources.Resources.television
        Me.tipVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipVideo.Name = "tipVideo"
        Me.tipVideo.Size = New System.Drawing.Size(53, 22)
        Me.tipVideo.Text = "Video"
        '
        'tipDenah
        '
        Me.tipDenah.Image = My.Resources.Resources.palette
        Me.tipDenah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipDenah.Name = "tipDenah"
        Me.tipDenah.Size = New System.Drawing.Size(58, 22)
        Me.tipDenah.Text = "Denah"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tipTutup
        '
        Me.tipTutup.Image = My.Resources.Resources.door_out
        Me.tipTutup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTutup.Name = "tipTutup"
        Me.tipTutup.Size = New System.Drawing.Size(55, 22)
        Me.tipTutup.Text = "Tutup"
        '
        'pnlContent
        '
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 25)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(520, 364)
        Me.pnlContent.TabIndex = 1
        '
        'PropertiDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.tipPropertiDetail)
        Me.Name = "PropertiDetail"
        Me.Size = New System.Drawing.Size(520, 389)
        Me.tipPropertiDetail.ResumeLayout(False)
        Me.tipPropertiDetail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tipPropertiDetail As System.Windows.Forms.ToolStrip
    Friend WithEvents tipProperti As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipGambar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipDenah As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
End Class
