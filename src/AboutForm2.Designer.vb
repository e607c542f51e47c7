<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm2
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
    'Può essere modificata in Progettazione Windows Form.  Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm2))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.DetailsTable = New System.Windows.Forms.TableLayoutPanel()
        Me.NameCaption = New System.Windows.Forms.Label()
        Me.NameValue = New System.Windows.Forms.Label()
        Me.ExtraValue = New System.Windows.Forms.Label()
        Me.OwnerCaption = New System.Windows.Forms.Label()
        Me.DateCaption = New System.Windows.Forms.Label()
        Me.OwnerValue = New System.Windows.Forms.Label()
        Me.DateValue = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.DetailsTable.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 21.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.TitleLabel.Location = New System.Drawing.Point(18, 115)
        Me.TitleLabel.Name = StringDecoder.Decode(-413584846)
        Me.TitleLabel.Size = New System.Drawing.Size(548, 32)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = StringDecoder.Decode(-413579645)
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SubtitleLabel.Location = New System.Drawing.Point(19, 160)
        Me.SubtitleLabel.Name = StringDecoder.Decode(-413577978)
        Me.SubtitleLabel.Size = New System.Drawing.Size(292, 26)
        Me.SubtitleLabel.TabIndex = 1
        Me.SubtitleLabel.Text = StringDecoder.Decode(-413579568)
        '
        'DetailsTable
        '
        Me.DetailsTable.ColumnCount = 2
        Me.DetailsTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.DetailsTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.DetailsTable.Controls.Add(Me.NameCaption, 0, 0)
        Me.DetailsTable.Controls.Add(Me.NameValue, 1, 0)
        Me.DetailsTable.Controls.Add(Me.ExtraValue, 1, 1)
        Me.DetailsTable.Controls.Add(Me.OwnerCaption, 0, 3)
        Me.DetailsTable.Controls.Add(Me.DateCaption, 0, 4)
        Me.DetailsTable.Controls.Add(Me.OwnerValue, 1, 3)
        Me.DetailsTable.Controls.Add(Me.DateValue, 1, 4)
        Me.DetailsTable.Location = New System.Drawing.Point(24, 208)
        Me.DetailsTable.Name = StringDecoder.Decode(-413578109)
        Me.DetailsTable.RowCount = 7
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28612!))
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28612!))
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28469!))
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28469!))
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28612!))
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28612!))
        Me.DetailsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28612!))
        Me.DetailsTable.Size = New System.Drawing.Size(542, 232)
        Me.DetailsTable.TabIndex = 2
        '
        'NameCaption
        '
        Me.NameCaption.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NameCaption.AutoSize = True
        Me.NameCaption.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameCaption.Location = New System.Drawing.Point(3, 6)
        Me.NameCaption.Name = StringDecoder.Decode(-413577892)
        Me.NameCaption.Size = New System.Drawing.Size(96, 20)
        Me.NameCaption.TabIndex = 0
        Me.NameCaption.Text = StringDecoder.Decode(-413579521)
        '
        'NameValue
        '
        Me.NameValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NameValue.AutoSize = True
        Me.NameValue.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameValue.Location = New System.Drawing.Point(138, 6)
        Me.NameValue.Name = StringDecoder.Decode(-413577434)
        Me.NameValue.Size = New System.Drawing.Size(234, 20)
        Me.NameValue.TabIndex = 0
        Me.NameValue.Text = StringDecoder.Decode(-413579543)
        '
        'ExtraValue
        '
        Me.ExtraValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ExtraValue.AutoSize = True
        Me.ExtraValue.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraValue.Location = New System.Drawing.Point(138, 39)
        Me.ExtraValue.Name = StringDecoder.Decode(-413578053)
        Me.ExtraValue.Size = New System.Drawing.Size(258, 20)
        Me.ExtraValue.TabIndex = 0
        Me.ExtraValue.Text = StringDecoder.Decode(-413579726)
        '
        'OwnerCaption
        '
        Me.OwnerCaption.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OwnerCaption.AutoSize = True
        Me.OwnerCaption.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OwnerCaption.Location = New System.Drawing.Point(3, 105)
        Me.OwnerCaption.Name = StringDecoder.Decode(-413579707)
        Me.OwnerCaption.Size = New System.Drawing.Size(79, 20)
        Me.OwnerCaption.TabIndex = 0
        Me.OwnerCaption.Text = StringDecoder.Decode(-413579704)
        '
        'DateCaption
        '
        Me.DateCaption.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DateCaption.AutoSize = True
        Me.DateCaption.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateCaption.Location = New System.Drawing.Point(3, 138)
        Me.DateCaption.Name = StringDecoder.Decode(-413579655)
        Me.DateCaption.Size = New System.Drawing.Size(53, 20)
        Me.DateCaption.TabIndex = 0
        Me.DateCaption.Text = StringDecoder.Decode(-413579668)
        '
        'OwnerValue
        '
        Me.OwnerValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OwnerValue.AutoSize = True
        Me.OwnerValue.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OwnerValue.Location = New System.Drawing.Point(138, 105)
        Me.OwnerValue.Name = StringDecoder.Decode(-413580912)
        Me.OwnerValue.Size = New System.Drawing.Size(94, 20)
        Me.OwnerValue.TabIndex = 0
        Me.OwnerValue.Text = StringDecoder.Decode(-413580921)
        '
        'DateValue
        '
        Me.DateValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DateValue.AutoSize = True
        Me.DateValue.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateValue.Location = New System.Drawing.Point(138, 138)
        Me.DateValue.Name = StringDecoder.Decode(-413578175)
        Me.DateValue.Size = New System.Drawing.Size(153, 20)
        Me.DateValue.TabIndex = 0
        Me.DateValue.Text = StringDecoder.Decode(-413580874)
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(491, 446)
        Me.CloseButton.Name = StringDecoder.Decode(-413578338)
        Me.CloseButton.Size = New System.Drawing.Size(75, 28)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = StringDecoder.Decode(-413580886)
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject(StringDecoder.Decode(-413579444)), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(24, 12)
        Me.LogoPictureBox.Name = StringDecoder.Decode(-413579420)
        Me.LogoPictureBox.Size = New System.Drawing.Size(270, 80)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 4
        Me.LogoPictureBox.TabStop = False
        '
        'AboutForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(584, 489)
        Me.ControlBox = False
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DetailsTable)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Name = StringDecoder.Decode(-413580839)
        Me.Text = StringDecoder.Decode(-413580811)
        Me.DetailsTable.ResumeLayout(False)
        Me.DetailsTable.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NameCaption As System.Windows.Forms.Label
    Friend WithEvents OwnerCaption As System.Windows.Forms.Label
    Friend WithEvents OwnerValue As System.Windows.Forms.Label
    Friend WithEvents DateCaption As System.Windows.Forms.Label
    Friend WithEvents DateValue As System.Windows.Forms.Label
    Friend WithEvents NameValue As System.Windows.Forms.Label
    Friend WithEvents ExtraValue As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
End Class
