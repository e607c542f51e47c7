<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageEditorForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PageEditorForm))
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ImageFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.PagesData = New ReportDataSet()
        Me.PagesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.BrowseImageButton = New System.Windows.Forms.Button()
        Me.ImageLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ImagePictureBox = New System.Windows.Forms.PictureBox()
        Me.PageLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.PageComboBox = New System.Windows.Forms.ComboBox()
        Me.FieldsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.DetailsTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.SummaryTextBox = New System.Windows.Forms.TextBox()
        Me.DetailsLabel = New System.Windows.Forms.Label()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.SourceTextBox = New System.Windows.Forms.TextBox()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.AuthorTextBox = New System.Windows.Forms.TextBox()
        Me.AuthorLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.DetailsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.PagesData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PagesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageLayoutPanel.SuspendLayout()
        CType(Me.ImagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsLayoutPanel.SuspendLayout()
        Me.DetailsLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(798, 674)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "btnOK"
        Me.SaveButton.Size = New System.Drawing.Size(173, 28)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Continua"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ImageFileDialog
        '
        Me.ImageFileDialog.FileName = "OpenFileDialog1"
        '
        'BackButton
        '
        Me.BackButton.Location = New System.Drawing.Point(589, 674)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BackButton.Name = "btnAnnulla"
        Me.BackButton.Size = New System.Drawing.Size(173, 28)
        Me.BackButton.TabIndex = 2
        Me.BackButton.Text = "Annulla"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'PagesData
        '
        Me.PagesData.DataSetName = "Acl1DataSet"
        Me.PagesData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PagesBindingSource
        '
        Me.PagesBindingSource.DataSource = Me.PagesData
        Me.PagesBindingSource.Position = 0
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LogoPictureBox.Location = New System.Drawing.Point(245, 9)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(120, 111)
        Me.LogoPictureBox.TabIndex = 9
        Me.LogoPictureBox.TabStop = False
        '
        'BrowseImageButton
        '
        Me.BrowseImageButton.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseImageButton.Location = New System.Drawing.Point(30, 30)
        Me.BrowseImageButton.Margin = New System.Windows.Forms.Padding(30)
        Me.BrowseImageButton.Name = "btnLogo"
        Me.BrowseImageButton.Size = New System.Drawing.Size(143, 70)
        Me.BrowseImageButton.TabIndex = 8
        Me.BrowseImageButton.Text = "Inserisci logo"
        Me.BrowseImageButton.UseVisualStyleBackColor = True
        '
        'ImageLayoutPanel
        '
        Me.ImageLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageLayoutPanel.ColumnCount = 2
        Me.ImageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ImageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ImageLayoutPanel.Controls.Add(Me.BrowseImageButton, 0, 0)
        Me.ImageLayoutPanel.Controls.Add(Me.ImagePictureBox, 1, 0)
        Me.ImageLayoutPanel.Location = New System.Drawing.Point(585, 16)
        Me.ImageLayoutPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ImageLayoutPanel.Name = "TableLayoutPanel1"
        Me.ImageLayoutPanel.RowCount = 1
        Me.ImageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ImageLayoutPanel.Size = New System.Drawing.Size(407, 130)
        Me.ImageLayoutPanel.TabIndex = 4
        '
        'ImagePictureBox
        '
        Me.ImagePictureBox.Location = New System.Drawing.Point(206, 3)
        Me.ImagePictureBox.Name = "PictureBoxLogo"
        Me.ImagePictureBox.Size = New System.Drawing.Size(182, 124)
        Me.ImagePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImagePictureBox.TabIndex = 9
        Me.ImagePictureBox.TabStop = False
        '
        'PageLabel
        '
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Location = New System.Drawing.Point(3, 0)
        Me.PageLabel.Name = "Label1"
        Me.PageLabel.Size = New System.Drawing.Size(170, 17)
        Me.PageLabel.TabIndex = 90
        Me.PageLabel.Text = "Codice prezziario regione"
        '
        'DatePicker
        '
        Me.DatePicker.Location = New System.Drawing.Point(181, 92)
        Me.DatePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.DatePicker.Name = "DateTimePicker1"
        Me.DatePicker.Size = New System.Drawing.Size(379, 23)
        Me.DatePicker.TabIndex = 3
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(4, 88)
        Me.DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(38, 17)
        Me.DateLabel.TabIndex = 11
        Me.DateLabel.Text = "Data"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(181, 48)
        Me.NameTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NameTextBox.Name = "TextBoxprezziario"
        Me.NameTextBox.Size = New System.Drawing.Size(379, 23)
        Me.NameTextBox.TabIndex = 2
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(4, 44)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NameLabel.Name = "Label3"
        Me.NameLabel.Size = New System.Drawing.Size(110, 17)
        Me.NameLabel.TabIndex = 89
        Me.NameLabel.Text = "Nome prezziario"
        '
        'PageComboBox
        '
        Me.PageComboBox.FormattingEnabled = True
        Me.PageComboBox.Location = New System.Drawing.Point(181, 4)
        Me.PageComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PageComboBox.Name = "ComboBoxcodRegione"
        Me.PageComboBox.Size = New System.Drawing.Size(371, 24)
        Me.PageComboBox.TabIndex = 1
        '
        'FieldsLayoutPanel
        '
        Me.FieldsLayoutPanel.ColumnCount = 2
        Me.FieldsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.38298!))
        Me.FieldsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.61702!))
        Me.FieldsLayoutPanel.Controls.Add(Me.PageComboBox, 1, 0)
        Me.FieldsLayoutPanel.Controls.Add(Me.NameLabel, 0, 1)
        Me.FieldsLayoutPanel.Controls.Add(Me.NameTextBox, 1, 1)
        Me.FieldsLayoutPanel.Controls.Add(Me.DateLabel, 0, 2)
        Me.FieldsLayoutPanel.Controls.Add(Me.DatePicker, 1, 2)
        Me.FieldsLayoutPanel.Controls.Add(Me.PageLabel, 0, 0)
        Me.FieldsLayoutPanel.Location = New System.Drawing.Point(16, 16)
        Me.FieldsLayoutPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.FieldsLayoutPanel.Name = "TableLayoutPanelint"
        Me.FieldsLayoutPanel.RowCount = 3
        Me.FieldsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.FieldsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.FieldsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.FieldsLayoutPanel.Size = New System.Drawing.Size(564, 130)
        Me.FieldsLayoutPanel.TabIndex = 3
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Location = New System.Drawing.Point(3, 440)
        Me.ReferenceLabel.Name = "Label4"
        Me.ReferenceLabel.Size = New System.Drawing.Size(49, 17)
        Me.ReferenceLabel.TabIndex = 90
        Me.ReferenceLabel.Text = "Note"
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Location = New System.Drawing.Point(180, 444)
        Me.ReferenceTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ReferenceTextBox.MaxLength = 120
        Me.ReferenceTextBox.Multiline = True
        Me.ReferenceTextBox.Name = "TextBoxCliente"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(777, 70)
        Me.ReferenceTextBox.TabIndex = 11
        '
        'DetailsTextBox
        '
        Me.DetailsTextBox.Location = New System.Drawing.Point(180, 366)
        Me.DetailsTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailsTextBox.MaxLength = 120
        Me.DetailsTextBox.Multiline = True
        Me.DetailsTextBox.Name = "TextBoxPreparatore"
        Me.DetailsTextBox.Size = New System.Drawing.Size(777, 70)
        Me.DetailsTextBox.TabIndex = 10
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(180, 268)
        Me.RemarksTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.RemarksTextBox.MaxLength = 120
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "TextBoxSigla"
        Me.RemarksTextBox.Size = New System.Drawing.Size(777, 90)
        Me.RemarksTextBox.TabIndex = 9
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(180, 190)
        Me.NotesTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NotesTextBox.MaxLength = 120
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "TextBoxIntestazione"
        Me.NotesTextBox.Size = New System.Drawing.Size(777, 70)
        Me.NotesTextBox.TabIndex = 8
        '
        'SummaryTextBox
        '
        Me.SummaryTextBox.Location = New System.Drawing.Point(180, 97)
        Me.SummaryTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SummaryTextBox.MaxLength = 120
        Me.SummaryTextBox.Multiline = True
        Me.SummaryTextBox.Name = "TextBoxSigla"
        Me.SummaryTextBox.Size = New System.Drawing.Size(777, 85)
        Me.SummaryTextBox.TabIndex = 7
        '
        'DetailsLabel
        '
        Me.DetailsLabel.AutoSize = True
        Me.DetailsLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsLabel.Location = New System.Drawing.Point(4, 362)
        Me.DetailsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DetailsLabel.Name = "Label6"
        Me.DetailsLabel.Size = New System.Drawing.Size(91, 17)
        Me.DetailsLabel.TabIndex = 16
        Me.DetailsLabel.Text = "Preparatore"
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksLabel.Location = New System.Drawing.Point(4, 264)
        Me.RemarksLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RemarksLabel.Name = "Label7"
        Me.RemarksLabel.Size = New System.Drawing.Size(125, 17)
        Me.RemarksLabel.TabIndex = 15
        Me.RemarksLabel.Text = "Sigla del computo"
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesLabel.Location = New System.Drawing.Point(4, 186)
        Me.NotesLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NotesLabel.Name = "Label8"
        Me.NotesLabel.Size = New System.Drawing.Size(81, 17)
        Me.NotesLabel.TabIndex = 14
        Me.NotesLabel.Text = "Intestazione"
        '
        'SummaryLabel
        '
        Me.SummaryLabel.AutoSize = True
        Me.SummaryLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel.Location = New System.Drawing.Point(4, 93)
        Me.SummaryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SummaryLabel.Name = "Label9"
        Me.SummaryLabel.Size = New System.Drawing.Size(86, 17)
        Me.SummaryLabel.TabIndex = 13
        Me.SummaryLabel.Text = "Descrizione"
        '
        'SourceTextBox
        '
        Me.SourceTextBox.Location = New System.Drawing.Point(180, 4)
        Me.SourceTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SourceTextBox.MaxLength = 120
        Me.SourceTextBox.Name = "TextBoxDesct"
        Me.SourceTextBox.Size = New System.Drawing.Size(777, 23)
        Me.SourceTextBox.TabIndex = 4
        '
        'SourceLabel
        '
        Me.SourceLabel.AutoSize = True
        Me.SourceLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLabel.Location = New System.Drawing.Point(4, 0)
        Me.SourceLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SourceLabel.Name = "Label12"
        Me.SourceLabel.Size = New System.Drawing.Size(43, 17)
        Me.SourceLabel.TabIndex = 9
        Me.SourceLabel.Text = "Desct"
        '
        'AuthorTextBox
        '
        Me.AuthorTextBox.Location = New System.Drawing.Point(180, 35)
        Me.AuthorTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.AuthorTextBox.MaxLength = 120
        Me.AuthorTextBox.Name = "TextBoxDTracc"
        Me.AuthorTextBox.Size = New System.Drawing.Size(777, 23)
        Me.AuthorTextBox.TabIndex = 5
        '
        'AuthorLabel
        '
        Me.AuthorLabel.AutoSize = True
        Me.AuthorLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorLabel.Location = New System.Drawing.Point(4, 31)
        Me.AuthorLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AuthorLabel.Name = "Label13"
        Me.AuthorLabel.Size = New System.Drawing.Size(71, 17)
        Me.AuthorLabel.TabIndex = 7
        Me.AuthorLabel.Text = "D.Tracc."
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(180, 66)
        Me.TitleTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TitleTextBox.MaxLength = 120
        Me.TitleTextBox.Name = "TextBoxDisegno"
        Me.TitleTextBox.Size = New System.Drawing.Size(777, 23)
        Me.TitleTextBox.TabIndex = 6
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(4, 62)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "Label14"
        Me.TitleLabel.Size = New System.Drawing.Size(69, 17)
        Me.TitleLabel.TabIndex = 5
        Me.TitleLabel.Text = "D. Lavoro"
        '
        'DetailsLayoutPanel
        '
        Me.DetailsLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLayoutPanel.ColumnCount = 2
        Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.03279!))
        Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.96722!))
        Me.DetailsLayoutPanel.Controls.Add(Me.TitleLabel, 0, 4)
        Me.DetailsLayoutPanel.Controls.Add(Me.TitleTextBox, 1, 4)
        Me.DetailsLayoutPanel.Controls.Add(Me.AuthorLabel, 0, 3)
        Me.DetailsLayoutPanel.Controls.Add(Me.AuthorTextBox, 1, 3)
        Me.DetailsLayoutPanel.Controls.Add(Me.SourceLabel, 0, 2)
        Me.DetailsLayoutPanel.Controls.Add(Me.SourceTextBox, 1, 2)
        Me.DetailsLayoutPanel.Controls.Add(Me.SummaryLabel, 0, 5)
        Me.DetailsLayoutPanel.Controls.Add(Me.NotesLabel, 0, 6)
        Me.DetailsLayoutPanel.Controls.Add(Me.RemarksLabel, 0, 8)
        Me.DetailsLayoutPanel.Controls.Add(Me.DetailsLabel, 0, 9)
        Me.DetailsLayoutPanel.Controls.Add(Me.SummaryTextBox, 1, 5)
        Me.DetailsLayoutPanel.Controls.Add(Me.NotesTextBox, 1, 6)
        Me.DetailsLayoutPanel.Controls.Add(Me.RemarksTextBox, 1, 8)
        Me.DetailsLayoutPanel.Controls.Add(Me.DetailsTextBox, 1, 9)
        Me.DetailsLayoutPanel.Controls.Add(Me.ReferenceTextBox, 1, 10)
        Me.DetailsLayoutPanel.Controls.Add(Me.ReferenceLabel, 0, 10)
        Me.DetailsLayoutPanel.Location = New System.Drawing.Point(16, 144)
        Me.DetailsLayoutPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailsLayoutPanel.Name = "TableLayoutPanel2"
        Me.DetailsLayoutPanel.RowCount = 11
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DetailsLayoutPanel.Size = New System.Drawing.Size(976, 522)
        Me.DetailsLayoutPanel.TabIndex = 0
        '
        'PageEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 715)
        Me.Controls.Add(Me.ImageLayoutPanel)
        Me.Controls.Add(Me.FieldsLayoutPanel)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.DetailsLayoutPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ImpostazioneCoordinate"
        Me.Text = "ImpostazioneTestoIntestazione"
        CType(Me.PagesData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PagesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageLayoutPanel.ResumeLayout(False)
        CType(Me.ImagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsLayoutPanel.ResumeLayout(False)
        Me.FieldsLayoutPanel.PerformLayout()
        Me.DetailsLayoutPanel.ResumeLayout(False)
        Me.DetailsLayoutPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ImageFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PagesData As ReportDataSet
    Friend WithEvents PagesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents BrowseImageButton As Button
    Friend WithEvents ImageLayoutPanel As TableLayoutPanel
    Friend WithEvents ImagePictureBox As PictureBox
    Friend WithEvents PageLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents PageComboBox As ComboBox
    Friend WithEvents FieldsLayoutPanel As TableLayoutPanel
    Friend WithEvents ReferenceLabel As Label
    Friend WithEvents ReferenceTextBox As TextBox
    Friend WithEvents DetailsTextBox As TextBox
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents NotesTextBox As TextBox
    Friend WithEvents SummaryTextBox As TextBox
    Friend WithEvents DetailsLabel As Label
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents NotesLabel As Label
    Friend WithEvents SummaryLabel As Label
    Friend WithEvents SourceTextBox As TextBox
    Friend WithEvents SourceLabel As Label
    Friend WithEvents AuthorTextBox As TextBox
    Friend WithEvents AuthorLabel As Label
    Friend WithEvents TitleTextBox As TextBox
    Friend WithEvents TitleLabel As Label
    Friend WithEvents DetailsLayoutPanel As TableLayoutPanel
End Class
