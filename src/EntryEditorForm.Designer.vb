<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryEditorForm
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryEditorForm))
        Me.EntryLabel = New System.Windows.Forms.Label()
        Me.EntryComboBox = New System.Windows.Forms.ComboBox()
        Me.ContentTextBox = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.ContentLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'EntryLabel
        '
        Me.EntryLabel.AutoSize = True
        Me.EntryLabel.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryLabel.Location = New System.Drawing.Point(11, 19)
        Me.EntryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.EntryLabel.Name = "EntryLabel"
        Me.EntryLabel.Size = New System.Drawing.Size(192, 17)
        Me.EntryLabel.TabIndex = 0
        Me.EntryLabel.Text = "Descrizione Intervento"
        '
        'EntryComboBox
        '
        Me.EntryComboBox.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryComboBox.FormattingEnabled = True
        Me.EntryComboBox.Location = New System.Drawing.Point(215, 16)
        Me.EntryComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.EntryComboBox.Name = "EntryComboBox"
        Me.EntryComboBox.Size = New System.Drawing.Size(746, 24)
        Me.EntryComboBox.TabIndex = 0
        '
        'ContentTextBox
        '
        Me.ContentTextBox.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentTextBox.Location = New System.Drawing.Point(215, 121)
        Me.ContentTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentTextBox.MaxLength = 140
        Me.ContentTextBox.Multiline = True
        Me.ContentTextBox.Name = "ContentTextBox"
        Me.ContentTextBox.Size = New System.Drawing.Size(746, 159)
        Me.ContentTextBox.TabIndex = 4
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeLabel.Location = New System.Drawing.Point(11, 92)
        Me.CodeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(130, 17)
        Me.CodeLabel.TabIndex = 0
        Me.CodeLabel.Text = "Codice Intervento"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTextBox.Location = New System.Drawing.Point(214, 89)
        Me.TitleTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TitleTextBox.MaxLength = 32
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(747, 23)
        Me.TitleTextBox.TabIndex = 3
        '
        'ContentLabel
        '
        Me.ContentLabel.AutoSize = True
        Me.ContentLabel.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentLabel.Location = New System.Drawing.Point(11, 124)
        Me.ContentLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ContentLabel.Name = "ContentLabel"
        Me.ContentLabel.Size = New System.Drawing.Size(82, 17)
        Me.ContentLabel.TabIndex = 0
        Me.ContentLabel.Text = "Dettaglio:"
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(680, 288)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(281, 32)
        Me.SaveButton.TabIndex = 6
        Me.SaveButton.Text = "Salva modifiche"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(215, 288)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(276, 32)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Annulla"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.Location = New System.Drawing.Point(214, 48)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(277, 32)
        Me.ClearButton.TabIndex = 1
        Me.ClearButton.Text = "Svuota campi"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.Location = New System.Drawing.Point(680, 48)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(281, 32)
        Me.DeleteButton.TabIndex = 2
        Me.DeleteButton.Text = "Cancella voci"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'EntryEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 339)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.ContentTextBox)
        Me.Controls.Add(Me.EntryComboBox)
        Me.Controls.Add(Me.ContentLabel)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.EntryLabel)
        Me.Font = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "EntryEditorForm"
        Me.Text = "Elimina Codice d'Intervento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EntryLabel As System.Windows.Forms.Label
    Friend WithEvents EntryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ContentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContentLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
End Class
