<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.MainSplit = New System.Windows.Forms.SplitContainer
        Me.WaitPanel = New Klik.Windows.Forms.v1.EntryLib.ELRichPanel
        Me.ImageHostPanel = New System.Windows.Forms.Panel
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.JoinedTextBox = New System.Windows.Forms.TextBox
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.OutputTextBox = New System.Windows.Forms.TextBox
        Me.CloseButton = New System.Windows.Forms.PictureBox
        Me._comboTo = New System.Windows.Forms.ComboBox
        Me._comboFrom = New System.Windows.Forms.ComboBox
        Me.ModalBox = New Klik.Windows.Forms.v1.EntryLib.ELModalBox(Me.components)
        Me.TranslateWorker = New System.ComponentModel.BackgroundWorker
        Me.TranslateButton = New System.Windows.Forms.PictureBox
        Me.SpeechButton = New System.Windows.Forms.PictureBox
        Me.TipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainSplit.Panel1.SuspendLayout()
        Me.MainSplit.Panel2.SuspendLayout()
        Me.MainSplit.SuspendLayout()
        CType(Me.WaitPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WaitPanel.SuspendLayout()
        Me.ImageHostPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TranslateButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeechButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Gainsboro
        Me.HeaderLabel.Location = New System.Drawing.Point(4, 6)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(111, 14)
        Me.HeaderLabel.TabIndex = 2
        Me.HeaderLabel.Text = "Translate from"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubtitleLabel.ForeColor = System.Drawing.Color.Gainsboro
        Me.SubtitleLabel.Location = New System.Drawing.Point(274, 6)
        Me.SubtitleLabel.Name = "Label2"
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SubtitleLabel.Size = New System.Drawing.Size(69, 14)
        Me.SubtitleLabel.TabIndex = 4
        Me.SubtitleLabel.Text = "Translate to"
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.ForeColor = System.Drawing.Color.Gainsboro
        Me.FooterLabel.Location = New System.Drawing.Point(5, 6)
        Me.FooterLabel.Name = "Label3"
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FooterLabel.Size = New System.Drawing.Size(102, 14)
        Me.FooterLabel.TabIndex = 4
        Me.FooterLabel.Text = "Translated text"
        '
        'MainSplit
        '
        Me.MainSplit.BackColor = System.Drawing.Color.Transparent
        Me.MainSplit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainSplit.Location = New System.Drawing.Point(2, 25)
        Me.MainSplit.Name = "SplitContainer1"
        Me.MainSplit.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainSplit.Panel1
        '
        Me.MainSplit.Panel1.Controls.Add(Me.WaitPanel)
        Me.MainSplit.Panel1.Controls.Add(Me.JoinedTextBox)
        Me.MainSplit.Panel1.Controls.Add(Me.InputTextBox)
        '
        'MainSplit.Panel2
        '
        Me.MainSplit.Panel2.Controls.Add(Me.OutputTextBox)
        Me.MainSplit.Size = New System.Drawing.Size(456, 217)
        Me.MainSplit.SplitterDistance = 107
        Me.MainSplit.TabIndex = 7
        '
        'WaitPanel
        '
        Me.WaitPanel.ContainerStyle.BackgroundStyle.GradientAngle = CType(100, Short)
        Me.WaitPanel.Controls.Add(Me.ImageHostPanel)
        Me.WaitPanel.Expanded = False
        Me.WaitPanel.FooterStyle.BackgroundStyle.GradientAngle = CType(370, Short)
        Me.WaitPanel.FooterStyle.FlashStyle.GradientAngle = CType(60, Short)
        Me.WaitPanel.FooterStyle.FlashStyle.PaintType = Klik.Windows.Forms.v1.Common.PaintTypes.GradientVertical
        Me.WaitPanel.FooterStyle.FlashStyle.SolidColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(12, Byte), Integer))
        Me.WaitPanel.FooterStyle.TextStyle.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaitPanel.FooterStyle.TextStyle.Text = "ELRichFooter and ELRichHeader"
        Me.WaitPanel.FooterStyle.Visible = False
        Me.WaitPanel.HeaderStyle.FlashStyle.PaintType = Klik.Windows.Forms.v1.Common.PaintTypes.GradientVertical
        Me.WaitPanel.HeaderStyle.FlashStyle.SolidColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(12, Byte), Integer))
        Me.WaitPanel.HeaderStyle.Height = 19
        Me.WaitPanel.HeaderStyle.TextStyle.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaitPanel.HeaderStyle.TextStyle.Text = "Please Wait..."
        Me.WaitPanel.HeaderStyle.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WaitPanel.Location = New System.Drawing.Point(123, 18)
        Me.WaitPanel.Name = "pnlwait"
        Me.WaitPanel.Padding = New System.Windows.Forms.Padding(3, 19, 3, 3)
        Me.WaitPanel.Size = New System.Drawing.Size(24, 22)
        Me.WaitPanel.TabIndex = 8
        Me.WaitPanel.Visible = False
        '
        'ImageHostPanel
        '
        Me.ImageHostPanel.Controls.Add(Me.LogoPictureBox)
        Me.ImageHostPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageHostPanel.Location = New System.Drawing.Point(3, 19)
        Me.ImageHostPanel.Name = "pp"
        Me.ImageHostPanel.Size = New System.Drawing.Size(18, 16)
        Me.ImageHostPanel.TabIndex = 0
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(2, 1)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(13, 10)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 4
        Me.LogoPictureBox.TabStop = False
        '
        'JoinedTextBox
        '
        Me.JoinedTextBox.Location = New System.Drawing.Point(8, 19)
        Me.JoinedTextBox.Multiline = True
        Me.JoinedTextBox.Name = "t1"
        Me.JoinedTextBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.JoinedTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.JoinedTextBox.Size = New System.Drawing.Size(264, 91)
        Me.JoinedTextBox.TabIndex = 0
        Me.JoinedTextBox.TabStop = False
        Me.JoinedTextBox.Visible = False
        '
        'InputTextBox
        '
        Me.InputTextBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.InputTextBox.Location = New System.Drawing.Point(278, 0)
        Me.InputTextBox.Multiline = True
        Me.InputTextBox.Name = "t2"
        Me.InputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.InputTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InputTextBox.Size = New System.Drawing.Size(176, 107)
        Me.InputTextBox.TabIndex = 4
        '
        'OutputTextBox
        '
        Me.OutputTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.OutputTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OutputTextBox.Location = New System.Drawing.Point(0, 0)
        Me.OutputTextBox.Multiline = True
        Me.OutputTextBox.Name = "t3"
        Me.OutputTextBox.ReadOnly = True
        Me.OutputTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OutputTextBox.Size = New System.Drawing.Size(452, 104)
        Me.OutputTextBox.TabIndex = 4
        '
        'CloseButton
        '
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseButton.Image = Global.App.Support.Resources2.close_0
        Me.CloseButton.Location = New System.Drawing.Point(436, 2)
        Me.CloseButton.Name = "p_close"
        Me.CloseButton.Size = New System.Drawing.Size(16, 16)
        Me.CloseButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CloseButton.TabIndex = 10
        Me.CloseButton.TabStop = False
        Me.TipProvider.SetToolTip(Me.CloseButton, "Close Translator")
        '
        '_comboTo
        '
        Me._comboTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._comboTo.FormattingEnabled = False
        Me._comboTo.Items.AddRange(New Object() {"Arabic", "Bulgarian", "Chinese Simplified", "Chinese Traditional", "Danish", "Dutch", "Estonian", "Finnish", "French", "German", "Greek", "Türkçe", "Haitian Creole", "Hebrew", "Hindi", "Hungarian", "Indonesian", "Italian", "Japanese", "Korean", "Latvian", "Lithuanian", "Malay", "Norwegian", "Persian", "Polish", "Portuguese", "Romanian", "Russian", "Slovak", "Slovenian", "Spanish", "Swedish", "Thai", "Vietnamese", "English", "Welsh", "Catalan", "Afrikaans", "Albanian", "Belarusian", "Croatian", "Czech", "Filipino", "Galician", "Icelandic", "Irish", "Macedonian", "Maltese", "Serbian", "Swahili", "Ukrainian"})
        Me._comboTo.Location = New System.Drawing.Point(276, 23)
        Me._comboTo.MaxDropDownItems = 45
        Me._comboTo.Name = "_comboTo"
        Me._comboTo.Size = New System.Drawing.Size(179, 21)
        Me._comboTo.TabIndex = 11
        '
        '_comboFrom
        '
        Me._comboFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._comboFrom.FormattingEnabled = False
        Me._comboFrom.Items.AddRange(New Object() {"Arabic", "Bulgarian", "Chinese Simplified", "Chinese Traditional", "Danish", "Dutch", "Estonian", "Finnish", "French", "German", "Greek", "Türkçe", "Haitian Creole", "Hebrew", "Hindi", "Hungarian", "Indonesian", "Italian", "Japanese", "Korean", "Latvian", "Lithuanian", "Malay", "Norwegian", "Persian", "Polish", "Portuguese", "Romanian", "Russian", "Slovak", "Slovenian", "Spanish", "Swedish", "Thai", "Vietnamese", "English", "Welsh", "Catalan", "Afrikaans", "Albanian", "Belarusian", "Croatian", "Czech", "Filipino", "Galician", "Icelandic", "Irish", "Macedonian", "Maltese", "Serbian", "Swahili", "Ukrainian"})
        Me._comboFrom.Location = New System.Drawing.Point(6, 23)
        Me._comboFrom.MaxDropDownItems = 45
        Me._comboFrom.Name = "_comboFrom"
        Me._comboFrom.Size = New System.Drawing.Size(179, 21)
        Me._comboFrom.Sorted = True
        Me._comboFrom.TabIndex = 12
        '
        'ModalBox
        '
        Me.ModalBox.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ModalBox.BackgroundAlpha = 100
        Me.ModalBox.CloseOnClick = False
        '
        'TranslateWorker
        '
        Me.TranslateWorker.WorkerReportsProgress = True
        Me.TranslateWorker.WorkerSupportsCancellation = True
        '
        'TranslateButton
        '
        Me.TranslateButton.BackColor = System.Drawing.Color.Transparent
        Me.TranslateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TranslateButton.Image = CType(resources.GetObject("btn_translate.Image"), System.Drawing.Image)
        Me.TranslateButton.Location = New System.Drawing.Point(191, 23)
        Me.TranslateButton.Name = "btn_translate"
        Me.TranslateButton.Size = New System.Drawing.Size(19, 23)
        Me.TranslateButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TranslateButton.TabIndex = 25
        Me.TranslateButton.TabStop = False
        Me.TipProvider.SetToolTip(Me.TranslateButton, "Translate")
        '
        'SpeechButton
        '
        Me.SpeechButton.BackColor = System.Drawing.Color.Transparent
        Me.SpeechButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpeechButton.Image = CType(resources.GetObject("btn_speech.Image"), System.Drawing.Image)
        Me.SpeechButton.Location = New System.Drawing.Point(462, 155)
        Me.SpeechButton.Name = "btn_speech"
        Me.SpeechButton.Size = New System.Drawing.Size(19, 39)
        Me.SpeechButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SpeechButton.TabIndex = 26
        Me.SpeechButton.TabStop = False
        Me.TipProvider.SetToolTip(Me.SpeechButton, "Sound")
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(486, 199)
        Me.Controls.Add(Me.SpeechButton)
        Me.Controls.Add(Me.TranslateButton)
        Me.Controls.Add(Me._comboTo)
        Me.Controls.Add(Me._comboFrom)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MainSplit)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Form2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form2"
        Me.MainSplit.Panel1.ResumeLayout(False)
        Me.MainSplit.Panel1.PerformLayout()
        Me.MainSplit.Panel2.ResumeLayout(False)
        Me.MainSplit.Panel2.PerformLayout()
        Me.MainSplit.ResumeLayout(False)
        CType(Me.WaitPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WaitPanel.ResumeLayout(False)
        Me.ImageHostPanel.ResumeLayout(False)
        Me.ImageHostPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TranslateButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeechButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents MainSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CloseButton As System.Windows.Forms.PictureBox
    Private WithEvents _comboTo As System.Windows.Forms.ComboBox
    Private WithEvents _comboFrom As System.Windows.Forms.ComboBox
    Friend WithEvents JoinedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WaitPanel As Klik.Windows.Forms.v1.EntryLib.ELRichPanel
    Friend WithEvents ImageHostPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ModalBox As Klik.Windows.Forms.v1.EntryLib.ELModalBox
    Friend WithEvents TranslateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TranslateButton As System.Windows.Forms.PictureBox
    Friend WithEvents SpeechButton As System.Windows.Forms.PictureBox
    Friend WithEvents TipProvider As System.Windows.Forms.ToolTip
End Class
