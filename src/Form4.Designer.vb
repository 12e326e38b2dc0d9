<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.DownloadLink = New System.Windows.Forms.LinkLabel
        Me.RunLink = New System.Windows.Forms.LinkLabel
        Me.ExitLink = New System.Windows.Forms.LinkLabel
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Downloader = New System.ComponentModel.BackgroundWorker
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(142, 101)
        Me.TitleLabel.Name = "lbltitr"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TitleLabel.Size = New System.Drawing.Size(220, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "نسخه جدید دایانا بانک لغت منتشر شده است"
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(3, 12)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(456, 83)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 6
        Me.LogoPictureBox.TabStop = False
        '
        'DownloadLink
        '
        Me.DownloadLink.ActiveLinkColor = System.Drawing.Color.White
        Me.DownloadLink.AutoSize = True
        Me.DownloadLink.BackColor = System.Drawing.Color.Transparent
        Me.DownloadLink.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DownloadLink.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.DownloadLink.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DownloadLink.Location = New System.Drawing.Point(391, 162)
        Me.DownloadLink.Name = "btn_dl"
        Me.DownloadLink.Size = New System.Drawing.Size(67, 14)
        Me.DownloadLink.TabIndex = 11
        Me.DownloadLink.TabStop = True
        Me.DownloadLink.Text = "آپدیت کردن"
        '
        'RunLink
        '
        Me.RunLink.ActiveLinkColor = System.Drawing.Color.White
        Me.RunLink.AutoSize = True
        Me.RunLink.BackColor = System.Drawing.Color.Transparent
        Me.RunLink.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.RunLink.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.RunLink.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RunLink.Location = New System.Drawing.Point(200, 162)
        Me.RunLink.Name = "btn_ejra"
        Me.RunLink.Size = New System.Drawing.Size(150, 14)
        Me.RunLink.TabIndex = 12
        Me.RunLink.TabStop = True
        Me.RunLink.Text = "اجرای فایل آپدیت دانلود شده"
        '
        'ExitLink
        '
        Me.ExitLink.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ExitLink.AutoSize = True
        Me.ExitLink.BackColor = System.Drawing.Color.Transparent
        Me.ExitLink.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ExitLink.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.ExitLink.LinkColor = System.Drawing.Color.White
        Me.ExitLink.Location = New System.Drawing.Point(181, 101)
        Me.ExitLink.Name = "LinkLabel3"
        Me.ExitLink.Size = New System.Drawing.Size(110, 13)
        Me.ExitLink.TabIndex = 14
        Me.ExitLink.TabStop = True
        Me.ExitLink.Text = "برای مشاهده لیست تغییرات کلیک کنید"
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.InfoLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.InfoLabel.Location = New System.Drawing.Point(204, 203)
        Me.InfoLabel.Name = "Label2"
        Me.InfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.InfoLabel.Size = New System.Drawing.Size(257, 14)
        Me.InfoLabel.TabIndex = 21
        Me.InfoLabel.Text = "در صورت داشتن مشکل در رابطه با سایت و آپدیت از بخش سامانه تماس استفاده کنید "
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.Transparent
        Me.MessageLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.MessageLabel.Location = New System.Drawing.Point(228, 123)
        Me.MessageLabel.Name = "lblmes"
        Me.MessageLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MessageLabel.Size = New System.Drawing.Size(233, 14)
        Me.MessageLabel.TabIndex = 29
        Me.MessageLabel.Text = "آیا میخواهید فایل آپدیت جدید را دانلود کنید ؟"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(5, 181)
        Me.ProgressBar.Name = "ProgressBar1"
        Me.ProgressBar.Size = New System.Drawing.Size(448, 15)
        Me.ProgressBar.TabIndex = 30
        Me.ProgressBar.Visible = False
        '
        'Downloader
        '
        Me.Downloader.WorkerReportsProgress = True
        Me.Downloader.WorkerSupportsCancellation = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(464, 228)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.ExitLink)
        Me.Controls.Add(Me.RunLink)
        Me.Controls.Add(Me.DownloadLink)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DownloadLink As System.Windows.Forms.LinkLabel
    Friend WithEvents RunLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ExitLink As System.Windows.Forms.LinkLabel
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Downloader As System.ComponentModel.BackgroundWorker
End Class
