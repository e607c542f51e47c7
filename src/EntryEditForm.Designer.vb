<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryEditForm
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryEditForm))
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.MainGroupBox = New System.Windows.Forms.GroupBox()
        Me.SubtitleTextBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.PhotoBox = New System.Windows.Forms.PictureBox()
        Me.ImageGroupBox = New System.Windows.Forms.GroupBox()
        Me.HeaderTextBox = New System.Windows.Forms.TextBox()
        Me.FooterTextBox = New System.Windows.Forms.TextBox()
        Me.SummaryTextBox = New System.Windows.Forms.TextBox()
        Me.NotesGroupBox = New System.Windows.Forms.GroupBox()
        Me.ChangeTypeLabel = New System.Windows.Forms.Label()
        Me.ItemComboBox = New System.Windows.Forms.ComboBox()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.OptionGroupBox = New System.Windows.Forms.GroupBox()
        Me.StatusCheckBox = New System.Windows.Forms.CheckBox()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.ImageFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ExtraGroupBox = New System.Windows.Forms.GroupBox()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.ParentComboBox = New System.Windows.Forms.ComboBox()
        Me.ChildComboBox = New System.Windows.Forms.ComboBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.RenameLabel = New System.Windows.Forms.Label()
        Me.YearComboBox = New System.Windows.Forms.ComboBox()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.ShowTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.MainGroupBox.SuspendLayout()
        CType(Me.PhotoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageGroupBox.SuspendLayout()
        Me.NotesGroupBox.SuspendLayout()
        Me.OptionGroupBox.SuspendLayout()
        Me.ExtraGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DatePicker
        '
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(180, 77)
        Me.DatePicker.Name = "DateTimePicker1"
        Me.DatePicker.Size = New System.Drawing.Size(279, 20)
        Me.DatePicker.TabIndex = 2
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(6, 16)
        Me.TitleLabel.Name = "LblDat"
        Me.TitleLabel.Size = New System.Drawing.Size(95, 13)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Data Validità dal :"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(180, 15)
        Me.TitleTextBox.MaxLength = 60
        Me.TitleTextBox.Name = "TxtCat"
        Me.TitleTextBox.Size = New System.Drawing.Size(279, 20)
        Me.TitleTextBox.TabIndex = 1
        '
        'DateLabel
        '
        Me.DateLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.Location = New System.Drawing.Point(6, 81)
        Me.DateLabel.Name = "Lbl1"
        Me.DateLabel.Size = New System.Drawing.Size(84, 13)
        Me.DateLabel.TabIndex = 2
        Me.DateLabel.Text = "Nome Listino :"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CategoryLabel
        '
        Me.CategoryLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.Location = New System.Drawing.Point(6, 116)
        Me.CategoryLabel.Name = "Lbl2"
        Me.CategoryLabel.Size = New System.Drawing.Size(83, 13)
        Me.CategoryLabel.TabIndex = 4
        Me.CategoryLabel.Text = "Listino Padre :"
        Me.CategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.FormattingEnabled = True
        Me.CategoryComboBox.Location = New System.Drawing.Point(180, 111)
        Me.CategoryComboBox.Name = "CmbLis"
        Me.CategoryComboBox.Size = New System.Drawing.Size(279, 21)
        Me.CategoryComboBox.TabIndex = 5
        '
        'MainGroupBox
        '
        Me.MainGroupBox.Controls.Add(Me.SubtitleTextBox)
        Me.MainGroupBox.Controls.Add(Me.BrowseButton)
        Me.MainGroupBox.Controls.Add(Me.PhotoBox)
        Me.MainGroupBox.Controls.Add(Me.CategoryComboBox)
        Me.MainGroupBox.Controls.Add(Me.DatePicker)
        Me.MainGroupBox.Controls.Add(Me.TitleLabel)
        Me.MainGroupBox.Controls.Add(Me.TitleTextBox)
        Me.MainGroupBox.Controls.Add(Me.DateLabel)
        Me.MainGroupBox.Controls.Add(Me.CategoryLabel)
        Me.MainGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainGroupBox.Location = New System.Drawing.Point(14, 12)
        Me.MainGroupBox.Name = "GroupBox1"
        Me.MainGroupBox.Size = New System.Drawing.Size(765, 146)
        Me.MainGroupBox.TabIndex = 4
        Me.MainGroupBox.TabStop = False
        Me.MainGroupBox.Text = "Listino"
        '
        'SubtitleTextBox
        '
        Me.SubtitleTextBox.Location = New System.Drawing.Point(180, 46)
        Me.SubtitleTextBox.MaxLength = 40
        Me.SubtitleTextBox.Name = "TxtNum"
        Me.SubtitleTextBox.Size = New System.Drawing.Size(279, 20)
        Me.SubtitleTextBox.TabIndex = 8
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(475, 60)
        Me.BrowseButton.Name = "BtnScr"
        Me.BrowseButton.Size = New System.Drawing.Size(154, 48)
        Me.BrowseButton.TabIndex = 7
        Me.BrowseButton.Text = "Carica o Cambia Immagine"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'PhotoBox
        '
        Me.PhotoBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PhotoBox.Location = New System.Drawing.Point(657, 36)
        Me.PhotoBox.Name = "PctImm"
        Me.PhotoBox.Size = New System.Drawing.Size(90, 85)
        Me.PhotoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PhotoBox.TabIndex = 6
        Me.PhotoBox.TabStop = False
        '
        'ImageGroupBox
        '
        Me.ImageGroupBox.Controls.Add(Me.HeaderTextBox)
        Me.ImageGroupBox.Controls.Add(Me.FooterTextBox)
        Me.ImageGroupBox.Controls.Add(Me.SummaryTextBox)
        Me.ImageGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageGroupBox.Location = New System.Drawing.Point(14, 161)
        Me.ImageGroupBox.Name = "GroupBox2"
        Me.ImageGroupBox.Size = New System.Drawing.Size(765, 104)
        Me.ImageGroupBox.TabIndex = 5
        Me.ImageGroupBox.TabStop = False
        Me.ImageGroupBox.Text = "Testata del Listino"
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.Location = New System.Drawing.Point(9, 71)
        Me.HeaderTextBox.Name = "TxtTr3"
        Me.HeaderTextBox.Size = New System.Drawing.Size(738, 20)
        Me.HeaderTextBox.TabIndex = 2
        Me.HeaderTextBox.Visible = False
        '
        'FooterTextBox
        '
        Me.FooterTextBox.Location = New System.Drawing.Point(9, 45)
        Me.FooterTextBox.Name = "TxtTr2"
        Me.FooterTextBox.Size = New System.Drawing.Size(738, 20)
        Me.FooterTextBox.TabIndex = 1
        Me.FooterTextBox.Visible = False
        '
        'SummaryTextBox
        '
        Me.SummaryTextBox.Location = New System.Drawing.Point(9, 19)
        Me.SummaryTextBox.MaxLength = 80
        Me.SummaryTextBox.Name = "TxtTr1"
        Me.SummaryTextBox.Size = New System.Drawing.Size(738, 20)
        Me.SummaryTextBox.TabIndex = 0
        '
        'NotesGroupBox
        '
        Me.NotesGroupBox.Controls.Add(Me.ChangeTypeLabel)
        Me.NotesGroupBox.Controls.Add(Me.ItemComboBox)
        Me.NotesGroupBox.Controls.Add(Me.NotesTextBox)
        Me.NotesGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesGroupBox.Location = New System.Drawing.Point(14, 271)
        Me.NotesGroupBox.Name = "GroupBox4"
        Me.NotesGroupBox.Size = New System.Drawing.Size(765, 120)
        Me.NotesGroupBox.TabIndex = 6
        Me.NotesGroupBox.TabStop = False
        Me.NotesGroupBox.Text = "Modifiche Apportate"
        '
        'ChangeTypeLabel
        '
        Me.ChangeTypeLabel.AutoSize = True
        Me.ChangeTypeLabel.Location = New System.Drawing.Point(6, 90)
        Me.ChangeTypeLabel.Name = "Label78"
        Me.ChangeTypeLabel.Size = New System.Drawing.Size(193, 13)
        Me.ChangeTypeLabel.TabIndex = 2
        Me.ChangeTypeLabel.Text = "Selezionare il tipo di variazione fatta :"
        '
        'ItemComboBox
        '
        Me.ItemComboBox.FormattingEnabled = True
        Me.ItemComboBox.Location = New System.Drawing.Point(208, 87)
        Me.ItemComboBox.Name = "CmbLav"
        Me.ItemComboBox.Size = New System.Drawing.Size(539, 21)
        Me.ItemComboBox.TabIndex = 1
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(9, 20)
        Me.NotesTextBox.MaxLength = 140
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "TxtDes"
        Me.NotesTextBox.Size = New System.Drawing.Size(738, 52)
        Me.NotesTextBox.TabIndex = 0
        '
        'OptionGroupBox
        '
        Me.OptionGroupBox.Controls.Add(Me.StatusCheckBox)
        Me.OptionGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionGroupBox.Location = New System.Drawing.Point(12, 397)
        Me.OptionGroupBox.Name = "GroupBox5"
        Me.OptionGroupBox.Size = New System.Drawing.Size(765, 48)
        Me.OptionGroupBox.TabIndex = 7
        Me.OptionGroupBox.TabStop = False
        Me.OptionGroupBox.Text = "Stato Validità Tariffario"
        Me.OptionGroupBox.Visible = False
        '
        'StatusCheckBox
        '
        Me.StatusCheckBox.AutoSize = True
        Me.StatusCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusCheckBox.Location = New System.Drawing.Point(11, 26)
        Me.StatusCheckBox.Name = "ChkDtn"
        Me.StatusCheckBox.Size = New System.Drawing.Size(134, 17)
        Me.StatusCheckBox.TabIndex = 0
        Me.StatusCheckBox.Text = "Tariffario in Uso Corrente"
        Me.StatusCheckBox.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(641, 561)
        Me.NextButton.Name = "BtnSav"
        Me.NextButton.Size = New System.Drawing.Size(137, 40)
        Me.NextButton.TabIndex = 8
        Me.NextButton.Text = "Salva Modifiche e Prosegui"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'ImageFileDialog
        '
        Me.ImageFileDialog.FileName = "OpenFileDialog1"
        '
        'ExtraGroupBox
        '
        Me.ExtraGroupBox.Controls.Add(Me.PreviewLabel)
        Me.ExtraGroupBox.Controls.Add(Me.ParentComboBox)
        Me.ExtraGroupBox.Controls.Add(Me.ChildComboBox)
        Me.ExtraGroupBox.Controls.Add(Me.HintLabel)
        Me.ExtraGroupBox.Controls.Add(Me.UnitLabel)
        Me.ExtraGroupBox.Controls.Add(Me.SizeLabel)
        Me.ExtraGroupBox.Controls.Add(Me.RenameLabel)
        Me.ExtraGroupBox.Controls.Add(Me.YearComboBox)
        Me.ExtraGroupBox.Controls.Add(Me.FilterLabel)
        Me.ExtraGroupBox.Controls.Add(Me.ShowTimeCheckBox)
        Me.ExtraGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraGroupBox.Location = New System.Drawing.Point(14, 451)
        Me.ExtraGroupBox.Name = "GroupBox3"
        Me.ExtraGroupBox.Size = New System.Drawing.Size(765, 104)
        Me.ExtraGroupBox.TabIndex = 8
        Me.ExtraGroupBox.TabStop = False
        Me.ExtraGroupBox.Text = "Opzioni Avanzate (Sconsigliate per le Normali Funzioni)"
        '
        'PreviewLabel
        '
        Me.PreviewLabel.AutoSize = True
        Me.PreviewLabel.Location = New System.Drawing.Point(128, 62)
        Me.PreviewLabel.Name = "Lbl4"
        Me.PreviewLabel.Size = New System.Drawing.Size(45, 13)
        Me.PreviewLabel.TabIndex = 27
        Me.PreviewLabel.Text = "Label78"
        '
        'ParentComboBox
        '
        Me.ParentComboBox.FormattingEnabled = True
        Me.ParentComboBox.Location = New System.Drawing.Point(480, 68)
        Me.ParentComboBox.Name = "CmbCom"
        Me.ParentComboBox.Size = New System.Drawing.Size(279, 21)
        Me.ParentComboBox.TabIndex = 26
        Me.ParentComboBox.Visible = False
        '
        'ChildComboBox
        '
        Me.ChildComboBox.FormattingEnabled = True
        Me.ChildComboBox.Location = New System.Drawing.Point(480, 45)
        Me.ChildComboBox.Name = "CmbArt"
        Me.ChildComboBox.Size = New System.Drawing.Size(279, 21)
        Me.ChildComboBox.TabIndex = 25
        Me.ChildComboBox.Visible = False
        '
        'HintLabel
        '
        Me.HintLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.Location = New System.Drawing.Point(203, 48)
        Me.HintLabel.Name = "Lbl11"
        Me.HintLabel.Size = New System.Drawing.Size(144, 13)
        Me.HintLabel.TabIndex = 24
        Me.HintLabel.Text = "Seleziona La Categoria :"
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HintLabel.Visible = False
        '
        'UnitLabel
        '
        Me.UnitLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.Location = New System.Drawing.Point(459, 71)
        Me.UnitLabel.Name = "Lbl6"
        Me.UnitLabel.Size = New System.Drawing.Size(15, 13)
        Me.UnitLabel.TabIndex = 23
        Me.UnitLabel.Text = "---"
        Me.UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLabel.Visible = False
        '
        'SizeLabel
        '
        Me.SizeLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SizeLabel.AutoSize = True
        Me.SizeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SizeLabel.Location = New System.Drawing.Point(382, 48)
        Me.SizeLabel.Name = "Lbl7"
        Me.SizeLabel.Size = New System.Drawing.Size(92, 13)
        Me.SizeLabel.TabIndex = 22
        Me.SizeLabel.Text = "Cambia Articolo :"
        Me.SizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SizeLabel.Visible = False
        '
        'RenameLabel
        '
        Me.RenameLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RenameLabel.AutoSize = True
        Me.RenameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RenameLabel.Location = New System.Drawing.Point(7, 62)
        Me.RenameLabel.Name = "Lbl8"
        Me.RenameLabel.Size = New System.Drawing.Size(115, 13)
        Me.RenameLabel.TabIndex = 21
        Me.RenameLabel.Text = "Rinomina l'articolo :"
        Me.RenameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RenameLabel.Visible = False
        '
        'YearComboBox
        '
        Me.YearComboBox.FormattingEnabled = True
        Me.YearComboBox.Location = New System.Drawing.Point(191, 20)
        Me.YearComboBox.Name = "CmbUni"
        Me.YearComboBox.Size = New System.Drawing.Size(279, 21)
        Me.YearComboBox.TabIndex = 19
        '
        'FilterLabel
        '
        Me.FilterLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterLabel.AutoSize = True
        Me.FilterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterLabel.Location = New System.Drawing.Point(6, 23)
        Me.FilterLabel.Name = "Lbl9"
        Me.FilterLabel.Size = New System.Drawing.Size(142, 13)
        Me.FilterLabel.TabIndex = 18
        Me.FilterLabel.Text = "Scegliete il Numero Unità :"
        Me.FilterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ShowTimeCheckBox
        '
        Me.ShowTimeCheckBox.AutoSize = True
        Me.ShowTimeCheckBox.Checked = True
        Me.ShowTimeCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowTimeCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowTimeCheckBox.Location = New System.Drawing.Point(581, 22)
        Me.ShowTimeCheckBox.Name = "ChkPrn"
        Me.ShowTimeCheckBox.Size = New System.Drawing.Size(178, 17)
        Me.ShowTimeCheckBox.TabIndex = 0
        Me.ShowTimeCheckBox.Text = "Stampa Ordinale in Excel"
        Me.ShowTimeCheckBox.UseVisualStyleBackColor = True
        '
        'EntryEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 614)
        Me.Controls.Add(Me.ExtraGroupBox)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.OptionGroupBox)
        Me.Controls.Add(Me.NotesGroupBox)
        Me.Controls.Add(Me.ImageGroupBox)
        Me.Controls.Add(Me.MainGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Aggiungi"
        Me.Text = "AlreBex - Nuovo Listino "
        Me.MainGroupBox.ResumeLayout(False)
        Me.MainGroupBox.PerformLayout()
        CType(Me.PhotoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageGroupBox.ResumeLayout(False)
        Me.ImageGroupBox.PerformLayout()
        Me.NotesGroupBox.ResumeLayout(False)
        Me.NotesGroupBox.PerformLayout()
        Me.OptionGroupBox.ResumeLayout(False)
        Me.OptionGroupBox.PerformLayout()
        Me.ExtraGroupBox.ResumeLayout(False)
        Me.ExtraGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MainGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ImageGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NotesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OptionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Public WithEvents ImageFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FooterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents YearComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShowTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ParentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ChildComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ChangeTypeLabel As System.Windows.Forms.Label
    Friend WithEvents ItemComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewLabel As System.Windows.Forms.Label
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents RenameLabel As System.Windows.Forms.Label
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents StatusCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents PhotoBox As System.Windows.Forms.PictureBox
    Friend WithEvents SubtitleTextBox As System.Windows.Forms.TextBox
End Class
