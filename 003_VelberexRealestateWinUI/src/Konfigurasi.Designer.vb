<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Konfigurasi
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
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.tipKonfigurasi = New System.Windows.Forms.ToolStrip
        Me.tipDaerah = New System.Windows.Forms.ToolStripButton
        Me.tipTipe = New System.Windows.Forms.ToolStripButton
        Me.tipTransaksi = New System.Windows.Forms.ToolStripButton
        Me.tipHadap = New System.Windows.Forms.ToolStripButton
        Me.tipStatus = New System.Windows.Forms.ToolStripButton
        Me.tipSertifikat = New System.Windows.Forms.ToolStripButton
        Me.tipKelompok = New System.Windows.Forms.ToolStripButton
        Me.tipListrik = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tipTutup = New System.Windows.Forms.ToolStripButton
        Me.tipHargaPencarian = New System.Windows.Forms.ToolStripButton
        Me.tipKonfigurasi.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContent
        '
        Me.pnlContent.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 25)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(586, 503)
        Me.pnlContent.TabIndex = 0
        '
        'tipKonfigurasi
        '
        Me.tipKonfigurasi.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tipKonfigurasi.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tipKonfigurasi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tipDaerah, Me.tipTipe, Me.tipTransaksi, Me.tipHadap, Me.tipStatus, Me.tipSertifikat, Me.tipKelompok, Me.tipListrik, Me.tipHargaPencarian, Me.ToolStripSeparator1, Me.tipTutup})
        Me.tipKonfigurasi.Location = New System.Drawing.Point(0, 0)
        Me.tipKonfigurasi.Name = "tipKonfigurasi"
        Me.tipKonfigurasi.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tipKonfigurasi.Size = New System.Drawing.Size(586, 25)
        Me.tipKonfigurasi.TabIndex = 1
        '
        'tipDaerah
        '
        Me.tipDaerah.Image = My.Resources.world
        Me.tipDaerah.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipDaerah.Name = "tipDaerah"
        Me.tipDaerah.Size = New System.Drawing.Size(62, 22)
        Me.tipDaerah.Text = "Daerah"
        '
        'tipTipe
        '
        Me.tipTipe.Image = My.Resources.chart_organisation
        Me.tipTipe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTipe.Name = "tipTipe"
        Me.tipTipe.Size = New System.Drawing.Size(47, 22)
        Me.tipTipe.Text = "Tipe"
        '
        'tipTransaksi
        '
        Me.tipTransaksi.Image = My.Resources.money
        Me.tipTransaksi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTransaksi.Name = "tipTransaksi"
        Me.tipTransaksi.Size = New System.Drawing.Size(72, 22)
        Me.tipTransaksi.Text = "Transaksi"
        '
        'tipHadap
        '
        Me.tipHadap.Image = My.Resources.arrow_out
        Me.tipHadap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipHadap.Name = "tipHadap"
        Me.tipHadap.Size = New System.Drawing.Size(58, 22)
        Me.tipHadap.Text = "Hadap"
        '
        'tipStatus
        '
        Me.tipStatus.Image = My.Resources.chart_bar
        Me.tipStatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipStatus.Name = "tipStatus"
        Me.tipStatus.Size = New System.Drawing.Size(58, 22)
        Me.tipStatus.Text = "Status"
        '
        'tipSertifikat
        '
        Me.tipSertifikat.Image = My.Resources.report
        Me.tipSertifikat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipSertifikat.Name = "tipSertifikat"
        Me.tipSertifikat.Size = New System.Drawing.Size(70, 22)
        Me.tipSertifikat.Text = "Sertifikat"
        '
        'tipKelompok
        '
        Me.tipKelompok.Image = My.Resources.group
        Me.tipKelompok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipKelompok.Name = "tipKelompok"
        Me.tipKelompok.Size = New System.Drawing.Size(72, 22)
        Me.tipKelompok.Text = "Kelompok"
        '
        'tipListrik
        '
        Me.tipListrik.Image = My.Resources.lightning
        Me.tipListrik.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipListrik.Name = "tipListrik"
        Me.tipListrik.Size = New System.Drawing.Size(54, 22)
        Me.tipListrik.Text = "Listrik"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tipTutup
        '
        Me.tipTutup.Image = My.Resources.door_out
        Me.tipTutup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipTutup.Name = "tipTutup"
        Me.tipTutup.Size = New System.Drawing.Size(55, 20)
        Me.tipTutup.Text = "Tutup"
        '
        'tipHargaPencarian
        '
        Me.tipHargaPencarian.Image = My.Resources.magnifier
        Me.tipHargaPencarian.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tipHargaPencarian.Name = "tipHargaPencarian"
        Me.tipHargaPencarian.Size = New System.Drawing.Size(106, 20)
        Me.tipHargaPencarian.Text = "Harga Pencarian"
        '
        'Konfigurasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.tipKonfigurasi)
        Me.Name = "Konfigurasi"
        Me.Size = New System.Drawing.Size(586, 528)
        Me.tipKonfigurasi.ResumeLayout(False)
        Me.tipKonfigurasi.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents tipKonfigurasi As System.Windows.Forms.ToolStrip
    Friend WithEvents tipDaerah As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipTipe As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipTransaksi As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHadap As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipStatus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipSertifikat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipKelompok As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipListrik As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipTutup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tipHargaPencarian As System.Windows.Forms.ToolStripButton

End Class
