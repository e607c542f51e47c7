<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SummaryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SummaryForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.SecondaryLabel = New System.Windows.Forms.Label()
        Me.ReferenceBox = New System.Windows.Forms.TextBox()
        Me.SecondaryBox = New System.Windows.Forms.TextBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.FeeBox = New System.Windows.Forms.TextBox()
        Me.ViewButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(13, 13)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(268, 18)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "INSERIRE UN NUOVO STATO"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(16, 48)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(79, 13)
        Me.DateLabel.TabIndex = 3
        Me.DateLabel.Text = "Voce di Analis:"
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Location = New System.Drawing.Point(16, 75)
        Me.ReferenceLabel.Name = "Label3"
        Me.ReferenceLabel.Size = New System.Drawing.Size(129, 13)
        Me.ReferenceLabel.TabIndex = 4
        Me.ReferenceLabel.Text = "Percorso Investimento:"
        '
        'SecondaryLabel
        '
        Me.SecondaryLabel.AutoSize = True
        Me.SecondaryLabel.Location = New System.Drawing.Point(16, 102)
        Me.SecondaryLabel.Name = "Label4"
        Me.SecondaryLabel.Size = New System.Drawing.Size(220, 13)
        Me.SecondaryLabel.TabIndex = 5
        Me.SecondaryLabel.Text = "Numero di Responsabili del Procedimento:"
        '
        'ReferenceBox
        '
        Me.ReferenceBox.Location = New System.Drawing.Point(271, 72)
        Me.ReferenceBox.Name = "TextBox1"
        Me.ReferenceBox.ReadOnly = True
        Me.ReferenceBox.Size = New System.Drawing.Size(238, 20)
        Me.ReferenceBox.TabIndex = 7
        Me.ReferenceBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryBox
        '
        Me.SecondaryBox.Location = New System.Drawing.Point(271, 98)
        Me.SecondaryBox.Name = "TextBox2"
        Me.SecondaryBox.ReadOnly = True
        Me.SecondaryBox.Size = New System.Drawing.Size(238, 20)
        Me.SecondaryBox.TabIndex = 8
        Me.SecondaryBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DatePicker
        '
        Me.DatePicker.Location = New System.Drawing.Point(271, 46)
        Me.DatePicker.Name = "DateTimePicker1"
        Me.DatePicker.Size = New System.Drawing.Size(238, 20)
        Me.DatePicker.TabIndex = 9
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.TotalLabel)
        Me.DetailsGroup.Controls.Add(Me.AmountBox)
        Me.DetailsGroup.Controls.Add(Me.AmountLabel)
        Me.DetailsGroup.Controls.Add(Me.UnitLabel)
        Me.DetailsGroup.Location = New System.Drawing.Point(16, 129)
        Me.DetailsGroup.Name = "GroupBox1"
        Me.DetailsGroup.Size = New System.Drawing.Size(502, 116)
        Me.DetailsGroup.TabIndex = 10
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Categorie di Lavoro"
        '
        'TotalLabel
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Location = New System.Drawing.Point(9, 24)
        Me.TotalLabel.Name = "Label9"
        Me.TotalLabel.Size = New System.Drawing.Size(201, 13)
        Me.TotalLabel.TabIndex = 15
        Me.TotalLabel.Text = "Importo complessivo delle categorie di lav"
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(255, 45)
        Me.AmountBox.Name = "TextBox6"
        Me.AmountBox.ReadOnly = True
        Me.AmountBox.Size = New System.Drawing.Size(238, 20)
        Me.AmountBox.TabIndex = 18
        Me.AmountBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(9, 48)
        Me.AmountLabel.Name = "Label8"
        Me.AmountLabel.Size = New System.Drawing.Size(135, 13)
        Me.AmountLabel.TabIndex = 16
        Me.AmountLabel.Text = "Oneri per la sicurezza  ="
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Location = New System.Drawing.Point(9, 78)
        Me.UnitLabel.Name = "Label7"
        Me.UnitLabel.Size = New System.Drawing.Size(125, 13)
        Me.UnitLabel.TabIndex = 11
        Me.UnitLabel.Text = "Base da assoggettare"
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.Location = New System.Drawing.Point(288, 17)
        Me.CountLabel.Name = "Label5"
        Me.CountLabel.Size = New System.Drawing.Size(39, 13)
        Me.CountLabel.TabIndex = 12
        Me.CountLabel.Text = "Label5"
        '
        'FeeBox
        '
        Me.FeeBox.Enabled = True
        Me.FeeBox.Location = New System.Drawing.Point(271, 204)
        Me.FeeBox.Name = "VoceNumero"
        Me.FeeBox.Size = New System.Drawing.Size(238, 20)
        Me.FeeBox.TabIndex = 13
        Me.FeeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ViewButton
        '
        Me.ViewButton.Location = New System.Drawing.Point(167, 250)
        Me.ViewButton.Name = "Button1"
        Me.ViewButton.Size = New System.Drawing.Size(110, 23)
        Me.ViewButton.TabIndex = 28
        Me.ViewButton.Text = "Salva e Torna"
        Me.ViewButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(399, 250)
        Me.ExitButton.Name = "Button2"
        Me.ExitButton.Size = New System.Drawing.Size(110, 23)
        Me.ExitButton.TabIndex = 29
        Me.ExitButton.Text = "Annulla"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(283, 250)
        Me.SaveButton.Name = "Button8"
        Me.SaveButton.Size = New System.Drawing.Size(110, 23)
        Me.SaveButton.TabIndex = 30
        Me.SaveButton.Text = "Inserisci Macro"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'SummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 290)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.FeeBox)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.DetailsGroup)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.SecondaryBox)
        Me.Controls.Add(Me.ReferenceBox)
        Me.Controls.Add(Me.SecondaryLabel)
        Me.Controls.Add(Me.ReferenceLabel)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Input_Staato"
        Me.Text = "Scrivi Voce Analisi"
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents SecondaryLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondaryBox As System.Windows.Forms.TextBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents FeeBox As System.Windows.Forms.TextBox
    Friend WithEvents ViewButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents AmountBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
