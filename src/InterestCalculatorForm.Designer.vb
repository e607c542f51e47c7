<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InterestCalculatorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InterestCalculatorForm))
        Me.SummaryTitleLabel = New System.Windows.Forms.Label
        Me.SummaryTextBox = New System.Windows.Forms.TextBox
        Me.FilePathLabel = New System.Windows.Forms.Label
        Me.FilePathTextBox = New System.Windows.Forms.TextBox
        Me.StartDateLabel = New System.Windows.Forms.Label
        Me.AmountTextBox = New System.Windows.Forms.TextBox
        Me.RateLabel = New System.Windows.Forms.Label
        Me.RateTextBox = New System.Windows.Forms.TextBox
        Me.TotalCaptionLabel = New System.Windows.Forms.Label
        Me.TotalTextBox = New System.Windows.Forms.TextBox
        Me.AmountNoteLabel = New System.Windows.Forms.Label
        Me.DaysCaptionLabel = New System.Windows.Forms.Label
        Me.EndDateLabel = New System.Windows.Forms.Label
        Me.StartDateTextBox = New System.Windows.Forms.TextBox
        Me.EndDateTextBox = New System.Windows.Forms.TextBox
        Me.CalculateButton = New System.Windows.Forms.Button
        Me.ReloadButton = New System.Windows.Forms.Button
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.SubtitleTextBox = New System.Windows.Forms.TextBox
        Me.ReferenceLabel = New System.Windows.Forms.Label
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.CategoryTextBox = New System.Windows.Forms.TextBox
        Me.CategoryLabel = New System.Windows.Forms.Label
        Me.ContentPanel = New ReportDataSet
        Me.OpenReportButton = New System.Windows.Forms.Button
        Me.RateNoteLabel = New System.Windows.Forms.Label
        Me.ErrorLabel = New System.Windows.Forms.Label
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContentPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SummaryTitleLabel
        '
        Me.SummaryTitleLabel.AutoSize = True
        Me.SummaryTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryTitleLabel.Location = New System.Drawing.Point(9, 189)
        Me.SummaryTitleLabel.Name = "SummaryTitleLabel"
        Me.SummaryTitleLabel.Size = New System.Drawing.Size(157, 17)
        Me.SummaryTitleLabel.TabIndex = 0
        Me.SummaryTitleLabel.Text = "Analisi Prezzi ex"
        '
        'SummaryTextBox
        '
        Me.SummaryTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SummaryTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryTextBox.Location = New System.Drawing.Point(175, 190)
        Me.SummaryTextBox.Name = "SummaryTextBox"
        Me.SummaryTextBox.ReadOnly = True
        Me.SummaryTextBox.Size = New System.Drawing.Size(360, 16)
        Me.SummaryTextBox.TabIndex = 0
        Me.SummaryTextBox.TabStop = False
        Me.SummaryTextBox.Text = "DD-MM-YYYY"
        '
        'FilePathLabel
        '
        Me.FilePathLabel.AutoSize = True
        Me.FilePathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilePathLabel.Location = New System.Drawing.Point(12, 273)
        Me.FilePathLabel.Name = "FilePathLabel"
        Me.FilePathLabel.Size = New System.Drawing.Size(61, 18)
        Me.FilePathLabel.TabIndex = 2
        Me.FilePathLabel.Text = "Codice"
        '
        'FilePathTextBox
        '
        Me.FilePathTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FilePathTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilePathTextBox.Location = New System.Drawing.Point(79, 270)
        Me.FilePathTextBox.Name = "FilePathTextBox"
        Me.FilePathTextBox.Size = New System.Drawing.Size(545, 24)
        Me.FilePathTextBox.TabIndex = 4
        '
        'StartDateLabel
        '
        Me.StartDateLabel.AutoSize = True
        Me.StartDateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDateLabel.Location = New System.Drawing.Point(18, 365)
        Me.StartDateLabel.Name = "StartDateLabel"
        Me.StartDateLabel.Size = New System.Drawing.Size(154, 18)
        Me.StartDateLabel.TabIndex = 4
        Me.StartDateLabel.Text = "Prezzo Unitario di"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AmountTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AmountTextBox.Location = New System.Drawing.Point(174, 362)
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(207, 24)
        Me.AmountTextBox.TabIndex = 5
        Me.AmountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RateLabel
        '
        Me.RateLabel.AutoSize = True
        Me.RateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateLabel.Location = New System.Drawing.Point(1, 395)
        Me.RateLabel.Name = "RateLabel"
        Me.RateLabel.Size = New System.Drawing.Size(171, 18)
        Me.RateLabel.TabIndex = 6
        Me.RateLabel.Text = "Prezzo Unitario in Euro"
        '
        'RateTextBox
        '
        Me.RateTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateTextBox.Location = New System.Drawing.Point(174, 392)
        Me.RateTextBox.Name = "RateTextBox"
        Me.RateTextBox.Size = New System.Drawing.Size(207, 24)
        Me.RateTextBox.TabIndex = 6
        Me.RateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotalCaptionLabel
        '
        Me.TotalCaptionLabel.AutoSize = True
        Me.TotalCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalCaptionLabel.Location = New System.Drawing.Point(44, 465)
        Me.TotalCaptionLabel.Name = "TotalCaptionLabel"
        Me.TotalCaptionLabel.Size = New System.Drawing.Size(124, 18)
        Me.TotalCaptionLabel.TabIndex = 8
        Me.TotalCaptionLabel.Text = "Rialzo Percentuale"
        '
        'TotalTextBox
        '
        Me.TotalTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TotalTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalTextBox.Location = New System.Drawing.Point(174, 462)
        Me.TotalTextBox.Name = "TotalTextBox"
        Me.TotalTextBox.ReadOnly = True
        Me.TotalTextBox.Size = New System.Drawing.Size(207, 24)
        Me.TotalTextBox.TabIndex = 0
        Me.TotalTextBox.TabStop = False
        Me.TotalTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AmountNoteLabel
        '
        Me.AmountNoteLabel.AutoSize = True
        Me.AmountNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountNoteLabel.Location = New System.Drawing.Point(400, 306)
        Me.AmountNoteLabel.Name = "AmountNoteLabel"
        Me.AmountNoteLabel.Size = New System.Drawing.Size(224, 18)
        Me.AmountNoteLabel.TabIndex = 10
        Me.AmountNoteLabel.Text = "A partire dal (gg-mm-aaaa)"
        '
        'DaysCaptionLabel
        '
        Me.DaysCaptionLabel.AutoSize = True
        Me.DaysCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysCaptionLabel.Location = New System.Drawing.Point(420, 365)
        Me.DaysCaptionLabel.Name = "DaysCaptionLabel"
        Me.DaysCaptionLabel.Size = New System.Drawing.Size(104, 18)
        Me.DaysCaptionLabel.TabIndex = 11
        Me.DaysCaptionLabel.Text = "Periodo Dal"
        '
        'EndDateLabel
        '
        Me.EndDateLabel.AutoSize = True
        Me.EndDateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDateLabel.Location = New System.Drawing.Point(444, 395)
        Me.EndDateLabel.Name = "EndDateLabel"
        Me.EndDateLabel.Size = New System.Drawing.Size(81, 18)
        Me.EndDateLabel.TabIndex = 12
        Me.EndDateLabel.Text = "Periodo Al"
        '
        'StartDateTextBox
        '
        Me.StartDateTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StartDateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDateTextBox.ForeColor = System.Drawing.SystemColors.GrayText
        Me.StartDateTextBox.Location = New System.Drawing.Point(524, 362)
        Me.StartDateTextBox.Name = "StartDateTextBox"
        Me.StartDateTextBox.Size = New System.Drawing.Size(100, 24)
        Me.StartDateTextBox.TabIndex = 7
        Me.StartDateTextBox.Text = "gg-mm-aaaa"
        '
        'EndDateTextBox
        '
        Me.EndDateTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EndDateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDateTextBox.ForeColor = System.Drawing.SystemColors.GrayText
        Me.EndDateTextBox.Location = New System.Drawing.Point(524, 392)
        Me.EndDateTextBox.Name = "EndDateTextBox"
        Me.EndDateTextBox.Size = New System.Drawing.Size(100, 24)
        Me.EndDateTextBox.TabIndex = 8
        Me.EndDateTextBox.Text = "gg-mm-aaaa"
        '
        'CalculateButton
        '
        Me.CalculateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculateButton.Location = New System.Drawing.Point(174, 422)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.Size = New System.Drawing.Size(207, 34)
        Me.CalculateButton.TabIndex = 9
        Me.CalculateButton.Text = "Apri Compositore / Dettaglio"
        Me.CalculateButton.UseVisualStyleBackColor = True
        '
        'ReloadButton
        '
        Me.ReloadButton.Location = New System.Drawing.Point(35, 429)
        Me.ReloadButton.Name = "ReloadButton"
        Me.ReloadButton.Size = New System.Drawing.Size(133, 22)
        Me.ReloadButton.TabIndex = 13
        Me.ReloadButton.TabStop = False
        Me.ReloadButton.Text = "Chiudi"
        Me.ReloadButton.UseVisualStyleBackColor = True
        Me.ReloadButton.Visible = False
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(562, 190)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(62, 59)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 14
        Me.LogoPictureBox.TabStop = False
        '
        'TitleTextBox
        '
        Me.TitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TitleTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTextBox.Location = New System.Drawing.Point(12, 12)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.ReadOnly = True
        Me.TitleTextBox.Size = New System.Drawing.Size(612, 17)
        Me.TitleTextBox.TabIndex = 15
        Me.TitleTextBox.TabStop = False
        Me.TitleTextBox.Text = "*A*N*A*L*I*S*I*"
        Me.TitleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SubtitleTextBox
        '
        Me.SubtitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SubtitleTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleTextBox.Location = New System.Drawing.Point(12, 38)
        Me.SubtitleTextBox.Name = "SubtitleTextBox"
        Me.SubtitleTextBox.ReadOnly = True
        Me.SubtitleTextBox.Size = New System.Drawing.Size(612, 17)
        Me.SubtitleTextBox.TabIndex = 16
        Me.SubtitleTextBox.TabStop = False
        Me.SubtitleTextBox.Text = "*PREZZIARIO*"
        Me.SubtitleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceLabel.Location = New System.Drawing.Point(12, 89)
        Me.ReferenceLabel.Name = "ReferenceLabel"
        Me.ReferenceLabel.Size = New System.Drawing.Size(74, 18)
        Me.ReferenceLabel.TabIndex = 17
        Me.ReferenceLabel.Text = "Riferimento"
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReferenceTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceTextBox.Location = New System.Drawing.Point(136, 86)
        Me.ReferenceTextBox.Name = "ReferenceTextBox"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(488, 24)
        Me.ReferenceTextBox.TabIndex = 1
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DescriptionTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionTextBox.Location = New System.Drawing.Point(136, 116)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(488, 24)
        Me.DescriptionTextBox.TabIndex = 2
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.Location = New System.Drawing.Point(9, 119)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(118, 18)
        Me.DescriptionLabel.TabIndex = 20
        Me.DescriptionLabel.Text = "Indice LOMBARDIA"
        '
        'CategoryTextBox
        '
        Me.CategoryTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CategoryTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTextBox.Location = New System.Drawing.Point(136, 146)
        Me.CategoryTextBox.Name = "CategoryTextBox"
        Me.CategoryTextBox.Size = New System.Drawing.Size(488, 24)
        Me.CategoryTextBox.TabIndex = 3
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.Location = New System.Drawing.Point(9, 149)
        Me.CategoryLabel.Name = "CategoryLabel"
        Me.CategoryLabel.Size = New System.Drawing.Size(69, 18)
        Me.CategoryLabel.TabIndex = 22
        Me.CategoryLabel.Text = "Provincia"
        '
        'ContentPanel
        '
        Me.ContentPanel.DataSetName = "ReportDataSet"
        Me.ContentPanel.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'OpenReportButton
        '
        Me.OpenReportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenReportButton.Location = New System.Drawing.Point(491, 422)
        Me.OpenReportButton.Name = "OpenReportButton"
        Me.OpenReportButton.Size = New System.Drawing.Size(133, 64)
        Me.OpenReportButton.TabIndex = 10
        Me.OpenReportButton.Text = "Ricalcola Prezzo Unitario"
        Me.OpenReportButton.UseVisualStyleBackColor = True
        '
        'RateNoteLabel
        '
        Me.RateNoteLabel.AutoSize = True
        Me.RateNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateNoteLabel.Location = New System.Drawing.Point(523, 341)
        Me.RateNoteLabel.Name = "RateNoteLabel"
        Me.RateNoteLabel.Size = New System.Drawing.Size(103, 18)
        Me.RateNoteLabel.TabIndex = 11
        Me.RateNoteLabel.Text = "Rispetto al"
        '
        'ErrorLabel
        '
        Me.ErrorLabel.AutoSize = True
        Me.ErrorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLabel.ForeColor = System.Drawing.Color.Red
        Me.ErrorLabel.Location = New System.Drawing.Point(12, 221)
        Me.ErrorLabel.Name = "ErrorLabel"
        Me.ErrorLabel.Size = New System.Drawing.Size(503, 13)
        Me.ErrorLabel.TabIndex = 23
        Me.ErrorLabel.Text = "Attenzione: verificare i dati inseriti prima del calcolo"
        '
        'InterestCalculatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 497)
        Me.Controls.Add(Me.ErrorLabel)
        Me.Controls.Add(Me.OpenReportButton)
        Me.Controls.Add(Me.CategoryLabel)
        Me.Controls.Add(Me.CategoryTextBox)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.Controls.Add(Me.ReferenceTextBox)
        Me.Controls.Add(Me.ReferenceLabel)
        Me.Controls.Add(Me.SubtitleTextBox)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.ReloadButton)
        Me.Controls.Add(Me.CalculateButton)
        Me.Controls.Add(Me.EndDateTextBox)
        Me.Controls.Add(Me.StartDateTextBox)
        Me.Controls.Add(Me.EndDateLabel)
        Me.Controls.Add(Me.RateNoteLabel)
        Me.Controls.Add(Me.DaysCaptionLabel)
        Me.Controls.Add(Me.AmountNoteLabel)
        Me.Controls.Add(Me.TotalTextBox)
        Me.Controls.Add(Me.TotalCaptionLabel)
        Me.Controls.Add(Me.RateTextBox)
        Me.Controls.Add(Me.RateLabel)
        Me.Controls.Add(Me.AmountTextBox)
        Me.Controls.Add(Me.StartDateLabel)
        Me.Controls.Add(Me.FilePathTextBox)
        Me.Controls.Add(Me.FilePathLabel)
        Me.Controls.Add(Me.SummaryTextBox)
        Me.Controls.Add(Me.SummaryTitleLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InterestCalculatorForm"
        Me.Text = "Analisi Prezzi k -  Coordinata categoria - k"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContentPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SummaryTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilePathLabel As System.Windows.Forms.Label
    Friend WithEvents FilePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StartDateLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RateLabel As System.Windows.Forms.Label
    Friend WithEvents RateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountNoteLabel As System.Windows.Forms.Label
    Friend WithEvents DaysCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents EndDateLabel As System.Windows.Forms.Label
    Friend WithEvents StartDateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EndDateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContentPanel As ReportDataSet
    Friend WithEvents CalculateButton As System.Windows.Forms.Button
    Friend WithEvents ReloadButton As System.Windows.Forms.Button
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SubtitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CategoryLabel As System.Windows.Forms.Label
    Friend WithEvents OpenReportButton As System.Windows.Forms.Button
    Friend WithEvents RateNoteLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
End Class
