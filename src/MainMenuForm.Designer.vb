<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenuForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenuForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.EditPriceListButton = New System.Windows.Forms.Button()
        Me.SafetyButton = New System.Windows.Forms.Button()
        Me.PrintPriceListButton = New System.Windows.Forms.Button()
        Me.LinkedButton = New System.Windows.Forms.Button()
        Me.AccountingButton = New System.Windows.Forms.Button()
        Me.EstimateButton = New System.Windows.Forms.Button()
        Me.NewCompoundElementButton = New System.Windows.Forms.Button()
        Me.NewSimpleElementButton = New System.Windows.Forms.Button()
        Me.OpenPriceListButton = New System.Windows.Forms.Button()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.OrganizationButton = New System.Windows.Forms.Button()
        Me.CoefficientsButton = New System.Windows.Forms.Button()
        Me.PriceAnalysisButton = New System.Windows.Forms.Button()
        Me.ElementOrganizationButton = New System.Windows.Forms.Button()
        Me.ElementListButton = New System.Windows.Forms.Button()
        Me.PrintEstimatesButton = New System.Windows.Forms.Button()
        Me.AuthorizedListButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.EditPriceListButton, 0, 17)
        Me.TableLayoutPanel1.Controls.Add(Me.SafetyButton, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.PrintPriceListButton, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkedButton, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.AccountingButton, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.EstimateButton, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.NewCompoundElementButton, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.NewSimpleElementButton, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.OpenPriceListButton, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FirstButton, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.OrganizationButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CoefficientsButton, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.PriceAnalysisButton, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.ElementOrganizationButton, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ElementListButton, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PrintEstimatesButton, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.AuthorizedListButton, 0, 12)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(25, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 19
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(482, 600)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'EditPriceListButton
        '
        Me.EditPriceListButton.Enabled = False
        Me.EditPriceListButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditPriceListButton.Location = New System.Drawing.Point(3, 566)
        Me.EditPriceListButton.Name = "EditPriceListButton"
        Me.EditPriceListButton.Size = New System.Drawing.Size(476, 26)
        Me.EditPriceListButton.TabIndex = 17
        Me.EditPriceListButton.Text = "Modifica Elenco Prezzi"
        Me.EditPriceListButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EditPriceListButton.UseVisualStyleBackColor = True
        '
        'SafetyButton
        '
        Me.SafetyButton.Enabled = False
        Me.SafetyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SafetyButton.Location = New System.Drawing.Point(3, 534)
        Me.SafetyButton.Name = "SafetyButton"
        Me.SafetyButton.Size = New System.Drawing.Size(476, 26)
        Me.SafetyButton.TabIndex = 16
        Me.SafetyButton.Text = "Sicurezza"
        Me.SafetyButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SafetyButton.UseVisualStyleBackColor = True
        '
        'PrintPriceListButton
        '
        Me.PrintPriceListButton.Enabled = False
        Me.PrintPriceListButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintPriceListButton.Location = New System.Drawing.Point(3, 500)
        Me.PrintPriceListButton.Name = "PrintPriceListButton"
        Me.PrintPriceListButton.Size = New System.Drawing.Size(476, 28)
        Me.PrintPriceListButton.TabIndex = 15
        Me.PrintPriceListButton.Text = "Stampe Elenco Prezzi"
        Me.PrintPriceListButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintPriceListButton.UseVisualStyleBackColor = True
        '
        'LinkedButton
        '
        Me.LinkedButton.Enabled = False
        Me.LinkedButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkedButton.Location = New System.Drawing.Point(3, 464)
        Me.LinkedButton.Name = "LinkedButton"
        Me.LinkedButton.Size = New System.Drawing.Size(476, 30)
        Me.LinkedButton.TabIndex = 14
        Me.LinkedButton.Text = "Colegate"
        Me.LinkedButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkedButton.UseVisualStyleBackColor = True
        '
        'AccountingButton
        '
        Me.AccountingButton.Enabled = False
        Me.AccountingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountingButton.Location = New System.Drawing.Point(3, 354)
        Me.AccountingButton.Name = "AccountingButton"
        Me.AccountingButton.Size = New System.Drawing.Size(476, 31)
        Me.AccountingButton.TabIndex = 10
        Me.AccountingButton.Text = "Contabilità per Elementi"
        Me.AccountingButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccountingButton.UseVisualStyleBackColor = True
        '
        'EstimateButton
        '
        Me.EstimateButton.Enabled = False
        Me.EstimateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstimateButton.Location = New System.Drawing.Point(3, 317)
        Me.EstimateButton.Name = "EstimateButton"
        Me.EstimateButton.Size = New System.Drawing.Size(476, 31)
        Me.EstimateButton.TabIndex = 9
        Me.EstimateButton.Text = "Computo Metrico Estimativo"
        Me.EstimateButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EstimateButton.UseVisualStyleBackColor = True
        '
        'NewCompoundElementButton
        '
        Me.NewCompoundElementButton.Enabled = False
        Me.NewCompoundElementButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewCompoundElementButton.Location = New System.Drawing.Point(3, 210)
        Me.NewCompoundElementButton.Name = "NewCompoundElementButton"
        Me.NewCompoundElementButton.Size = New System.Drawing.Size(476, 27)
        Me.NewCompoundElementButton.TabIndex = 6
        Me.NewCompoundElementButton.Text = "Nuovo Elemento Composto"
        Me.NewCompoundElementButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewCompoundElementButton.UseVisualStyleBackColor = True
        '
        'NewSimpleElementButton
        '
        Me.NewSimpleElementButton.Enabled = False
        Me.NewSimpleElementButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewSimpleElementButton.Location = New System.Drawing.Point(3, 175)
        Me.NewSimpleElementButton.Name = "NewSimpleElementButton"
        Me.NewSimpleElementButton.Size = New System.Drawing.Size(476, 29)
        Me.NewSimpleElementButton.TabIndex = 5
        Me.NewSimpleElementButton.Text = "Nuovo Elemento Semplice"
        Me.NewSimpleElementButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewSimpleElementButton.UseVisualStyleBackColor = True
        '
        'OpenPriceListButton
        '
        Me.OpenPriceListButton.Enabled = False
        Me.OpenPriceListButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenPriceListButton.Location = New System.Drawing.Point(3, 143)
        Me.OpenPriceListButton.Name = "OpenPriceListButton"
        Me.OpenPriceListButton.Size = New System.Drawing.Size(476, 26)
        Me.OpenPriceListButton.TabIndex = 4
        Me.OpenPriceListButton.Text = "Apri/Visualizza Elenco Prezzi"
        Me.OpenPriceListButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OpenPriceListButton.UseVisualStyleBackColor = True
        '
        'FirstButton
        '
        Me.FirstButton.Enabled = False
        Me.FirstButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstButton.Location = New System.Drawing.Point(3, 38)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(476, 27)
        Me.FirstButton.TabIndex = 2
        Me.FirstButton.Text = "Frontespizio"
        Me.FirstButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'OrganizationButton
        '
        Me.OrganizationButton.Enabled = False
        Me.OrganizationButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrganizationButton.Location = New System.Drawing.Point(3, 3)
        Me.OrganizationButton.Name = "OrganizationButton"
        Me.OrganizationButton.Size = New System.Drawing.Size(476, 29)
        Me.OrganizationButton.TabIndex = 0
        Me.OrganizationButton.Text = "Organizzazione"
        Me.OrganizationButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OrganizationButton.UseVisualStyleBackColor = True
        '
        'CoefficientsButton
        '
        Me.CoefficientsButton.Enabled = False
        Me.CoefficientsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoefficientsButton.Location = New System.Drawing.Point(3, 243)
        Me.CoefficientsButton.Name = "CoefficientsButton"
        Me.CoefficientsButton.Size = New System.Drawing.Size(476, 31)
        Me.CoefficientsButton.TabIndex = 7
        Me.CoefficientsButton.Text = "Numeri Coefficienti e Varianti"
        Me.CoefficientsButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CoefficientsButton.UseVisualStyleBackColor = True
        '
        'PriceAnalysisButton
        '
        Me.PriceAnalysisButton.Enabled = False
        Me.PriceAnalysisButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceAnalysisButton.Location = New System.Drawing.Point(3, 280)
        Me.PriceAnalysisButton.Name = "PriceAnalysisButton"
        Me.PriceAnalysisButton.Size = New System.Drawing.Size(476, 31)
        Me.PriceAnalysisButton.TabIndex = 18
        Me.PriceAnalysisButton.Text = "Analisi di Prezzo"
        Me.PriceAnalysisButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PriceAnalysisButton.UseVisualStyleBackColor = True
        '
        'ElementOrganizationButton
        '
        Me.ElementOrganizationButton.Enabled = False
        Me.ElementOrganizationButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElementOrganizationButton.Location = New System.Drawing.Point(3, 108)
        Me.ElementOrganizationButton.Name = "ElementOrganizationButton"
        Me.ElementOrganizationButton.Size = New System.Drawing.Size(476, 29)
        Me.ElementOrganizationButton.TabIndex = 1
        Me.ElementOrganizationButton.Text = "Organissazione per Elementi"
        Me.ElementOrganizationButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ElementOrganizationButton.UseVisualStyleBackColor = True
        '
        'ElementListButton
        '
        Me.ElementListButton.Enabled = False
        Me.ElementListButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElementListButton.Location = New System.Drawing.Point(3, 71)
        Me.ElementListButton.Name = "ElementListButton"
        Me.ElementListButton.Size = New System.Drawing.Size(476, 31)
        Me.ElementListButton.TabIndex = 3
        Me.ElementListButton.Text = "Elenco Elementi"
        Me.ElementListButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ElementListButton.UseVisualStyleBackColor = True
        '
        'PrintEstimatesButton
        '
        Me.PrintEstimatesButton.Enabled = False
        Me.PrintEstimatesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintEstimatesButton.Location = New System.Drawing.Point(3, 427)
        Me.PrintEstimatesButton.Name = "PrintEstimatesButton"
        Me.PrintEstimatesButton.Size = New System.Drawing.Size(476, 31)
        Me.PrintEstimatesButton.TabIndex = 12
        Me.PrintEstimatesButton.Text = "Stampe Computi/Elenchi/Scritture"
        Me.PrintEstimatesButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintEstimatesButton.UseVisualStyleBackColor = True
        '
        'AuthorizedListButton
        '
        Me.AuthorizedListButton.Enabled = False
        Me.AuthorizedListButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorizedListButton.Location = New System.Drawing.Point(3, 391)
        Me.AuthorizedListButton.Name = "AuthorizedListButton"
        Me.AuthorizedListButton.Size = New System.Drawing.Size(476, 30)
        Me.AuthorizedListButton.TabIndex = 13
        Me.AuthorizedListButton.Text = "Lista Autorizzate"
        Me.AuthorizedListButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AuthorizedListButton.UseVisualStyleBackColor = True
        '
        'MainMenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 650)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainMenuForm"
        Me.Text = "Prezziario"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents ElementOrganizationButton As System.Windows.Forms.Button
    Friend WithEvents OrganizationButton As System.Windows.Forms.Button
    Friend WithEvents ElementListButton As System.Windows.Forms.Button
    Friend WithEvents EstimateButton As System.Windows.Forms.Button
    Friend WithEvents NewCompoundElementButton As System.Windows.Forms.Button
    Friend WithEvents NewSimpleElementButton As System.Windows.Forms.Button
    Friend WithEvents OpenPriceListButton As System.Windows.Forms.Button
    Friend WithEvents CoefficientsButton As System.Windows.Forms.Button
    Friend WithEvents EditPriceListButton As System.Windows.Forms.Button
    Friend WithEvents SafetyButton As System.Windows.Forms.Button
    Friend WithEvents PrintPriceListButton As System.Windows.Forms.Button
    Friend WithEvents LinkedButton As System.Windows.Forms.Button
    Friend WithEvents AuthorizedListButton As System.Windows.Forms.Button
    Friend WithEvents PrintEstimatesButton As System.Windows.Forms.Button
    Friend WithEvents AccountingButton As System.Windows.Forms.Button
    Friend WithEvents PriceAnalysisButton As System.Windows.Forms.Button

End Class
