<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryEditorForm2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryEditorForm2))
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.KeyBox = New System.Windows.Forms.TextBox()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.ExtraLabel = New System.Windows.Forms.Label()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.ExtraBox = New System.Windows.Forms.TextBox()
        Me.KindComboBox = New System.Windows.Forms.ComboBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ConfigFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.ImageFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BottomLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.ChooseImageButton = New System.Windows.Forms.Button()
        Me.OpenFileButton = New System.Windows.Forms.Button()
        Me.PathDisplayBox = New System.Windows.Forms.TextBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.SubtypeLabel = New System.Windows.Forms.Label()
        Me.SubtypeComboBox = New System.Windows.Forms.ComboBox()
        Me.HiddenPathBox = New System.Windows.Forms.TextBox()
        Me.HiddenValueBox = New System.Windows.Forms.TextBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.MainLayoutPanel.SuspendLayout()
        Me.BottomLayoutPanel.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainLayoutPanel.ColumnCount = 2
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.85216!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.14784!))
        Me.MainLayoutPanel.Controls.Add(Me.KeyBox, 1, 0)
        Me.MainLayoutPanel.Controls.Add(Me.PathLabel, 0, 3)
        Me.MainLayoutPanel.Controls.Add(Me.PathTextBox, 1, 3)
        Me.MainLayoutPanel.Controls.Add(Me.TitleLabel, 0, 2)
        Me.MainLayoutPanel.Controls.Add(Me.TitleTextBox, 1, 2)
        Me.MainLayoutPanel.Controls.Add(Me.NameLabel, 0, 1)
        Me.MainLayoutPanel.Controls.Add(Me.KeyLabel, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.DescriptionLabel, 0, 4)
        Me.MainLayoutPanel.Controls.Add(Me.NotesLabel, 0, 5)
        Me.MainLayoutPanel.Controls.Add(Me.ExtraLabel, 0, 8)
        Me.MainLayoutPanel.Controls.Add(Me.DescriptionBox, 1, 4)
        Me.MainLayoutPanel.Controls.Add(Me.NotesBox, 1, 5)
        Me.MainLayoutPanel.Controls.Add(Me.ExtraBox, 1, 8)
        Me.MainLayoutPanel.Controls.Add(Me.KindComboBox, 1, 1)
        Me.MainLayoutPanel.Location = New System.Drawing.Point(12, 12)
        Me.MainLayoutPanel.Name = StringDecoder.Decode(-413578109)
        Me.MainLayoutPanel.RowCount = 9
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(719, 245)
        Me.MainLayoutPanel.TabIndex = 0
        '
        'KeyBox
        '
        Me.KeyBox.Location = New System.Drawing.Point(131, 3)
        Me.KeyBox.Name = StringDecoder.Decode(-413558603)
        Me.KeyBox.Size = New System.Drawing.Size(584, 20)
        Me.KeyBox.TabIndex = 1
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Location = New System.Drawing.Point(3, 79)
        Me.PathLabel.Name = StringDecoder.Decode(-413577892)
        Me.PathLabel.Size = New System.Drawing.Size(95, 13)
        Me.PathLabel.TabIndex = 5
        Me.PathLabel.Text = StringDecoder.Decode(-413558623)
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(131, 82)
        Me.PathTextBox.Name = StringDecoder.Decode(-413558565)
        Me.PathTextBox.Size = New System.Drawing.Size(584, 20)
        Me.PathTextBox.TabIndex = 4
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(3, 53)
        Me.TitleLabel.Name = StringDecoder.Decode(-413577978)
        Me.TitleLabel.Size = New System.Drawing.Size(45, 13)
        Me.TitleLabel.TabIndex = 7
        Me.TitleLabel.Text = StringDecoder.Decode(-413558539)
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(131, 56)
        Me.TitleTextBox.Name = StringDecoder.Decode(-413558555)
        Me.TitleTextBox.Size = New System.Drawing.Size(584, 20)
        Me.TitleTextBox.TabIndex = 3
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(3, 26)
        Me.NameLabel.Name = StringDecoder.Decode(-413584846)
        Me.NameLabel.Size = New System.Drawing.Size(97, 13)
        Me.NameLabel.TabIndex = 9
        Me.NameLabel.Text = StringDecoder.Decode(-413558762)
        '
        'KeyLabel
        '
        Me.KeyLabel.AutoSize = True
        Me.KeyLabel.Location = New System.Drawing.Point(3, 0)
        Me.KeyLabel.Name = StringDecoder.Decode(-413577434)
        Me.KeyLabel.Size = New System.Drawing.Size(85, 13)
        Me.KeyLabel.TabIndex = 11
        Me.KeyLabel.Text = StringDecoder.Decode(-413558773)
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(3, 105)
        Me.DescriptionLabel.Name = StringDecoder.Decode(-413579707)
        Me.DescriptionLabel.Size = New System.Drawing.Size(55, 13)
        Me.DescriptionLabel.TabIndex = 13
        Me.DescriptionLabel.Text = StringDecoder.Decode(-413558751)
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Location = New System.Drawing.Point(3, 131)
        Me.NotesLabel.Name = StringDecoder.Decode(-413580912)
        Me.NotesLabel.Size = New System.Drawing.Size(76, 13)
        Me.NotesLabel.TabIndex = 14
        Me.NotesLabel.Text = StringDecoder.Decode(-413558701)
        '
        'ExtraLabel
        '
        Me.ExtraLabel.AutoSize = True
        Me.ExtraLabel.Location = New System.Drawing.Point(3, 157)
        Me.ExtraLabel.Name = StringDecoder.Decode(-413578175)
        Me.ExtraLabel.Size = New System.Drawing.Size(71, 13)
        Me.ExtraLabel.TabIndex = 16
        Me.ExtraLabel.Text = StringDecoder.Decode(-413558706)
        '
        'DescriptionBox
        '
        Me.DescriptionBox.Location = New System.Drawing.Point(131, 108)
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = StringDecoder.Decode(-413558662)
        Me.DescriptionBox.Size = New System.Drawing.Size(584, 20)
        Me.DescriptionBox.TabIndex = 5
        '
        'NotesBox
        '
        Me.NotesBox.Location = New System.Drawing.Point(131, 134)
        Me.NotesBox.Multiline = True
        Me.NotesBox.Name = StringDecoder.Decode(-413558680)
        Me.NotesBox.Size = New System.Drawing.Size(584, 20)
        Me.NotesBox.TabIndex = 6
        '
        'ExtraBox
        '
        Me.ExtraBox.Location = New System.Drawing.Point(131, 160)
        Me.ExtraBox.Multiline = True
        Me.ExtraBox.Name = StringDecoder.Decode(-413557884)
        Me.ExtraBox.Size = New System.Drawing.Size(584, 20)
        Me.ExtraBox.TabIndex = 8
        '
        'KindComboBox
        '
        Me.KindComboBox.FormattingEnabled = True
        Me.KindComboBox.Items.AddRange(New Object() {StringDecoder.Decode(-413557877), StringDecoder.Decode(-413557849), StringDecoder.Decode(-413557806), StringDecoder.Decode(-413557815)})
        Me.KindComboBox.Location = New System.Drawing.Point(131, 29)
        Me.KindComboBox.Name = StringDecoder.Decode(-413557761)
        Me.KindComboBox.Size = New System.Drawing.Size(144, 21)
        Me.KindComboBox.TabIndex = 2
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(575, 384)
        Me.SaveButton.Name = StringDecoder.Decode(-413557783)
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 14
        Me.SaveButton.Text = StringDecoder.Decode(-413579199)
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ConfigFileDialog
        '
        Me.ConfigFileDialog.FileName = StringDecoder.Decode(-413563373)
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(656, 384)
        Me.BrowseButton.Name = StringDecoder.Decode(-413558016)
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 15
        Me.BrowseButton.Text = StringDecoder.Decode(-413580886)
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'ImageFileDialog
        '
        Me.ImageFileDialog.FileName = StringDecoder.Decode(-413557957)
        '
        'BottomLayoutPanel
        '
        Me.BottomLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomLayoutPanel.ColumnCount = 3
        Me.BottomLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.78151!))
        Me.BottomLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.21849!))
        Me.BottomLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 508.0!))
        Me.BottomLayoutPanel.Controls.Add(Me.CaptionLabel, 0, 0)
        Me.BottomLayoutPanel.Controls.Add(Me.PreviewPictureBox, 1, 0)
        Me.BottomLayoutPanel.Controls.Add(Me.ChooseImageButton, 2, 0)
        Me.BottomLayoutPanel.Location = New System.Drawing.Point(12, 224)
        Me.BottomLayoutPanel.Name = StringDecoder.Decode(-413576581)
        Me.BottomLayoutPanel.RowCount = 1
        Me.BottomLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BottomLayoutPanel.Size = New System.Drawing.Size(719, 71)
        Me.BottomLayoutPanel.TabIndex = 4
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Location = New System.Drawing.Point(3, 0)
        Me.CaptionLabel.Name = StringDecoder.Decode(-413578034)
        Me.CaptionLabel.Size = New System.Drawing.Size(45, 13)
        Me.CaptionLabel.TabIndex = 94
        Me.CaptionLabel.Text = StringDecoder.Decode(-413557935)
        '
        'ChooseImageButton
        '
        Me.ChooseImageButton.Location = New System.Drawing.Point(213, 3)
        Me.ChooseImageButton.Name = StringDecoder.Decode(-413557945)
        Me.ChooseImageButton.Size = New System.Drawing.Size(124, 23)
        Me.ChooseImageButton.TabIndex = 9
        Me.ChooseImageButton.Text = StringDecoder.Decode(-413557896)
        Me.ChooseImageButton.UseVisualStyleBackColor = True
        '
        'OpenFileButton
        '
        Me.OpenFileButton.BackColor = System.Drawing.Color.LightYellow
        Me.OpenFileButton.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenFileButton.Location = New System.Drawing.Point(12, 298)
        Me.OpenFileButton.Name = StringDecoder.Decode(-413558128)
        Me.OpenFileButton.Size = New System.Drawing.Size(195, 37)
        Me.OpenFileButton.TabIndex = 10
        Me.OpenFileButton.Text = StringDecoder.Decode(-413558089)
        Me.OpenFileButton.UseVisualStyleBackColor = False
        '
        'PathDisplayBox
        '
        Me.PathDisplayBox.Location = New System.Drawing.Point(213, 306)
        Me.PathDisplayBox.Name = StringDecoder.Decode(-413558050)
        Me.PathDisplayBox.ReadOnly = True
        Me.PathDisplayBox.Size = New System.Drawing.Size(514, 20)
        Me.PathDisplayBox.TabIndex = 9
        Me.PathDisplayBox.TabStop = False
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeLabel.Location = New System.Drawing.Point(210, 341)
        Me.TypeLabel.Name = StringDecoder.Decode(-413558030)
        Me.TypeLabel.Size = New System.Drawing.Size(54, 13)
        Me.TypeLabel.TabIndex = 7
        Me.TypeLabel.Text = StringDecoder.Decode(-413558033)
        '
        'TypeComboBox
        '
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Location = New System.Drawing.Point(266, 338)
        Me.TypeComboBox.Name = StringDecoder.Decode(-413558243)
        Me.TypeComboBox.Size = New System.Drawing.Size(121, 21)
        Me.TypeComboBox.TabIndex = 11
        '
        'SubtypeLabel
        '
        Me.SubtypeLabel.AutoSize = True
        Me.SubtypeLabel.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtypeLabel.Location = New System.Drawing.Point(390, 341)
        Me.SubtypeLabel.Name = StringDecoder.Decode(-413558261)
        Me.SubtypeLabel.Size = New System.Drawing.Size(60, 13)
        Me.SubtypeLabel.TabIndex = 9
        Me.SubtypeLabel.Text = StringDecoder.Decode(-413558234)
        '
        'SubtypeComboBox
        '
        Me.SubtypeComboBox.FormattingEnabled = True
        Me.SubtypeComboBox.Location = New System.Drawing.Point(452, 338)
        Me.SubtypeComboBox.Name = StringDecoder.Decode(-413558186)
        Me.SubtypeComboBox.Size = New System.Drawing.Size(121, 21)
        Me.SubtypeComboBox.TabIndex = 12
        '
        'HiddenPathBox
        '
        Me.HiddenPathBox.Location = New System.Drawing.Point(12, 386)
        Me.HiddenPathBox.Name = StringDecoder.Decode(-413558194)
        Me.HiddenPathBox.Size = New System.Drawing.Size(551, 20)
        Me.HiddenPathBox.TabIndex = 11
        Me.HiddenPathBox.TabStop = False
        Me.HiddenPathBox.Visible = False
        '
        'HiddenValueBox
        '
        Me.HiddenValueBox.Location = New System.Drawing.Point(579, 338)
        Me.HiddenValueBox.Name = StringDecoder.Decode(-413558166)
        Me.HiddenValueBox.Size = New System.Drawing.Size(148, 20)
        Me.HiddenValueBox.TabIndex = 13
        Me.HiddenValueBox.Visible = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(9, 384)
        Me.HintLabel.Name = StringDecoder.Decode(-413578053)
        Me.HintLabel.Size = New System.Drawing.Size(175, 13)
        Me.HintLabel.TabIndex = 16
        Me.HintLabel.Text = StringDecoder.Decode(-413559421)
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.InitialImage = Nothing
        Me.PreviewPictureBox.Location = New System.Drawing.Point(116, 3)
        Me.PreviewPictureBox.Name = StringDecoder.Decode(-413579420)
        Me.PreviewPictureBox.Size = New System.Drawing.Size(90, 60)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewPictureBox.TabIndex = 93
        Me.PreviewPictureBox.TabStop = False
        '
        'EntryEditorForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 419)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.HiddenValueBox)
        Me.Controls.Add(Me.HiddenPathBox)
        Me.Controls.Add(Me.SubtypeComboBox)
        Me.Controls.Add(Me.SubtypeLabel)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.PathDisplayBox)
        Me.Controls.Add(Me.OpenFileButton)
        Me.Controls.Add(Me.BottomLayoutPanel)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-413578270)), System.Drawing.Icon)
        Me.Name = StringDecoder.Decode(-413559337)
        Me.Text = StringDecoder.Decode(-413559357)
        Me.TopMost = True
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.MainLayoutPanel.PerformLayout()
        Me.BottomLayoutPanel.ResumeLayout(False)
        Me.BottomLayoutPanel.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ConfigFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents ExtraLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraBox As System.Windows.Forms.TextBox
    Friend WithEvents KeyBox As System.Windows.Forms.TextBox
    Friend WithEvents KindComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ImageFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BottomLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ChooseImageButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileButton As System.Windows.Forms.Button
    Friend WithEvents PathDisplayBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SubtypeLabel As System.Windows.Forms.Label
    Friend WithEvents SubtypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HiddenPathBox As System.Windows.Forms.TextBox
    Friend WithEvents HiddenValueBox As System.Windows.Forms.TextBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
End Class
