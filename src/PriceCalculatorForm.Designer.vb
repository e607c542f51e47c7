<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceCalculatorForm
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
        Me.components = New System.ComponentModel.Container()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.PercentBox = New System.Windows.Forms.TextBox()
        Me.InputTitleLabel = New System.Windows.Forms.Label()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ResultLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PercentResultLabel = New System.Windows.Forms.Label()
        Me.MarkupLabel = New System.Windows.Forms.Label()
        Me.ResultHeaderLabel = New System.Windows.Forms.Label()
        Me.HeaderNoteLabel = New System.Windows.Forms.Label()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.OriginalPriceBox = New System.Windows.Forms.TextBox()
        Me.MarkupPriceBox = New System.Windows.Forms.TextBox()
        Me.DiscountPriceBox = New System.Windows.Forms.TextBox()
        Me.AdjustmentBox = New System.Windows.Forms.TextBox()
        Me.AdjustmentLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InputGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.ResultLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'PercentLabel
        '
        Me.PercentLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.Location = New System.Drawing.Point(6, 37)
        Me.PercentLabel.Name = "Label3"
        Me.PercentLabel.Size = New System.Drawing.Size(118, 13)
        Me.PercentLabel.TabIndex = 0
        Me.PercentLabel.Text = "Percentuale di sconto:"
        '
        'PercentBox
        '
        Me.PercentBox.Location = New System.Drawing.Point(140, 34)
        Me.PercentBox.Name = "TextBox1"
        Me.PercentBox.Size = New System.Drawing.Size(127, 20)
        Me.PercentBox.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.PercentBox, "Inserire un valore positivo nella creazione di un'offerta da applicare agli artic" &
        "oli dell'elenco prezzi;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Inserire un valore negativo per definire l'aumento percentuale degl" &
        "i articoli.")
        '
        'InputTitleLabel
        '
        Me.InputTitleLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.InputTitleLabel.AutoSize = True
        Me.InputTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTitleLabel.Location = New System.Drawing.Point(6, 5)
        Me.InputTitleLabel.Name = "Label1"
        Me.InputTitleLabel.Size = New System.Drawing.Size(201, 13)
        Me.InputTitleLabel.TabIndex = 0
        Me.InputTitleLabel.Text = "Parametri applicazione offerta"
        '
        'ValueLabel
        '
        Me.ValueLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Location = New System.Drawing.Point(6, 29)
        Me.ValueLabel.Name = "Label2"
        Me.ValueLabel.Size = New System.Drawing.Size(128, 13)
        Me.ValueLabel.TabIndex = 0
        Me.ValueLabel.Text = "Creazione di un'offerta"
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.SystemColors.Control
        Me.InputGroup.Controls.Add(Me.InputTitleLabel)
        Me.InputGroup.Controls.Add(Me.PercentLabel)
        Me.InputGroup.Controls.Add(Me.PercentBox)
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "GroupBox1"
        Me.InputGroup.Size = New System.Drawing.Size(407, 78)
        Me.InputGroup.TabIndex = 2
        Me.InputGroup.TabStop = False
        '
        'ResultGroup
        '
        Me.ResultGroup.Controls.Add(Me.ResultLayout)
        Me.ResultGroup.Controls.Add(Me.ValueLabel)
        Me.ResultGroup.Controls.Add(Me.AdjustmentBox)
        Me.ResultGroup.Controls.Add(Me.AdjustmentLabel)
        Me.ResultGroup.Location = New System.Drawing.Point(12, 109)
        Me.ResultGroup.Name = "GroupBox2"
        Me.ResultGroup.Size = New System.Drawing.Size(407, 187)
        Me.ResultGroup.TabIndex = 3
        Me.ResultGroup.TabStop = False
        '
        'ResultLayout
        '
        Me.ResultLayout.ColumnCount = 2
        Me.ResultLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.62016!))
        Me.ResultLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 69.37984!))
        Me.ResultLayout.Controls.Add(Me.PercentResultLabel, 1, 3)
        Me.ResultLayout.Controls.Add(Me.MarkupLabel, 1, 2)
        Me.ResultLayout.Controls.Add(Me.ResultHeaderLabel, 0, 0)
        Me.ResultLayout.Controls.Add(Me.HeaderNoteLabel, 1, 0)
        Me.ResultLayout.Controls.Add(Me.DiscountLabel, 1, 1)
        Me.ResultLayout.Controls.Add(Me.OriginalPriceBox, 0, 1)
        Me.ResultLayout.Controls.Add(Me.MarkupPriceBox, 0, 2)
        Me.ResultLayout.Controls.Add(Me.DiscountPriceBox, 0, 3)
        Me.ResultLayout.Location = New System.Drawing.Point(9, 87)
        Me.ResultLayout.Name = "TableLayoutPanel1"
        Me.ResultLayout.RowCount = 4
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.Size = New System.Drawing.Size(392, 82)
        Me.ResultLayout.TabIndex = 5
        '
        'PercentResultLabel
        '
        Me.PercentResultLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PercentResultLabel.AutoSize = True
        Me.PercentResultLabel.Location = New System.Drawing.Point(123, 64)
        Me.PercentResultLabel.Name = "Label8"
        Me.PercentResultLabel.Size = New System.Drawing.Size(124, 13)
        Me.PercentResultLabel.TabIndex = 4
        Me.PercentResultLabel.Text = "Sconto/Maggiorazione %"
        '
        'MarkupLabel
        '
        Me.MarkupLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MarkupLabel.AutoSize = True
        Me.MarkupLabel.Location = New System.Drawing.Point(123, 43)
        Me.MarkupLabel.Name = "Label9"
        Me.MarkupLabel.Size = New System.Drawing.Size(73, 13)
        Me.MarkupLabel.TabIndex = 4
        Me.MarkupLabel.Text = "Offerta (Euro)"
        '
        'ResultHeaderLabel
        '
        Me.ResultHeaderLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ResultHeaderLabel.AutoSize = True
        Me.ResultHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultHeaderLabel.Location = New System.Drawing.Point(16, 3)
        Me.ResultHeaderLabel.Name = "Label6"
        Me.ResultHeaderLabel.Size = New System.Drawing.Size(88, 13)
        Me.ResultHeaderLabel.TabIndex = 4
        Me.ResultHeaderLabel.Text = "Prezzo di Listino"
        '
        'HeaderNoteLabel
        '
        Me.HeaderNoteLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.HeaderNoteLabel.AutoSize = True
        Me.HeaderNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderNoteLabel.Location = New System.Drawing.Point(123, 3)
        Me.HeaderNoteLabel.Name = "Label5"
        Me.HeaderNoteLabel.Size = New System.Drawing.Size(177, 13)
        Me.HeaderNoteLabel.TabIndex = 4
        Me.HeaderNoteLabel.Text = "Prezzo Offerta (da modificare)"
        '
        'DiscountLabel
        '
        Me.DiscountLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Location = New System.Drawing.Point(123, 23)
        Me.DiscountLabel.Name = "Label4"
        Me.DiscountLabel.Size = New System.Drawing.Size(73, 13)
        Me.DiscountLabel.TabIndex = 4
        Me.DiscountLabel.Text = "Listino (Euro)"
        '
        'OriginalPriceBox
        '
        Me.OriginalPriceBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OriginalPriceBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OriginalPriceBox.Location = New System.Drawing.Point(3, 23)
        Me.OriginalPriceBox.Name = "TextBox2"
        Me.OriginalPriceBox.ReadOnly = True
        Me.OriginalPriceBox.Size = New System.Drawing.Size(114, 13)
        Me.OriginalPriceBox.TabIndex = 5
        Me.OriginalPriceBox.TabStop = False
        Me.OriginalPriceBox.Text = "0"
        Me.OriginalPriceBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MarkupPriceBox
        '
        Me.MarkupPriceBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MarkupPriceBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MarkupPriceBox.Location = New System.Drawing.Point(3, 43)
        Me.MarkupPriceBox.Name = "TextBox6"
        Me.MarkupPriceBox.ReadOnly = True
        Me.MarkupPriceBox.Size = New System.Drawing.Size(112, 13)
        Me.MarkupPriceBox.TabIndex = 5
        Me.MarkupPriceBox.TabStop = False
        Me.MarkupPriceBox.Text = "0"
        Me.MarkupPriceBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DiscountPriceBox
        '
        Me.DiscountPriceBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DiscountPriceBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DiscountPriceBox.Location = New System.Drawing.Point(3, 64)
        Me.DiscountPriceBox.Name = "TextBox5"
        Me.DiscountPriceBox.ReadOnly = True
        Me.DiscountPriceBox.Size = New System.Drawing.Size(112, 13)
        Me.DiscountPriceBox.TabIndex = 5
        Me.DiscountPriceBox.TabStop = False
        Me.DiscountPriceBox.Text = "0"
        Me.DiscountPriceBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AdjustmentBox
        '
        Me.AdjustmentBox.Location = New System.Drawing.Point(140, 26)
        Me.AdjustmentBox.Name = "TextBox3"
        Me.AdjustmentBox.Size = New System.Drawing.Size(127, 20)
        Me.AdjustmentBox.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.AdjustmentBox, "Inserire un valore diverso da zero, solo numerico, per eseguire una variazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "positiva o nagativa dei prezzi di ciascun articol" &
        "o dell'elenco prezzi.")
        '
        'AdjustmentLabel
        '
        Me.AdjustmentLabel.AutoSize = True
        Me.AdjustmentLabel.Location = New System.Drawing.Point(6, 59)
        Me.AdjustmentLabel.Name = "Label10"
        Me.AdjustmentLabel.Size = New System.Drawing.Size(82, 13)
        Me.AdjustmentLabel.TabIndex = 4
        Me.AdjustmentLabel.Text = "Maggewazione"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(21, 384)
        Me.ApplyButton.Name = "Button1"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 4
        Me.ApplyButton.Text = "Conferma"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(338, 384)
        Me.CancelButton.Name = "Button2"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Annulla"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(18, 308)
        Me.StatusLabel.Name = "LblAvviso"
        Me.StatusLabel.Size = New System.Drawing.Size(77, 13)
        Me.StatusLabel.TabIndex = 6
        Me.StatusLabel.Text = "LblAvvertenza"
        '
        'PriceCalculatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 419)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.ResultGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "PriceCalculatorForm"
        Me.Text = "Parametri foglio Offerta"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultGroup.PerformLayout()
        Me.ResultLayout.ResumeLayout(False)
        Me.ResultLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents PercentBox As System.Windows.Forms.TextBox
    Friend WithEvents InputTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AdjustmentBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PercentResultLabel As System.Windows.Forms.Label
    Friend WithEvents MarkupLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderNoteLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents ResultHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents AdjustmentLabel As System.Windows.Forms.Label
    Friend WithEvents OriginalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents MarkupPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
End Class
