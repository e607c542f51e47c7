<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceCalculatorForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriceCalculatorForm2))
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.InputLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.AmountCaption = New System.Windows.Forms.Label()
        Me.IncludeCheckBox = New System.Windows.Forms.CheckBox()
        Me.RateCaption = New System.Windows.Forms.Label()
        Me.TotalBox = New System.Windows.Forms.TextBox()
        Me.RemainderBox = New System.Windows.Forms.TextBox()
        Me.InputTitle = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ResultLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SymbolLabel1 = New System.Windows.Forms.Label()
        Me.SymbolLabel2 = New System.Windows.Forms.Label()
        Me.SymbolLabel3 = New System.Windows.Forms.Label()
        Me.ResultTitleLabel = New System.Windows.Forms.Label()
        Me.ResultTotalLabel = New System.Windows.Forms.Label()
        Me.ResultNetLabel = New System.Windows.Forms.Label()
        Me.PercentBox1 = New System.Windows.Forms.TextBox()
        Me.PercentBox2 = New System.Windows.Forms.TextBox()
        Me.PercentBox3 = New System.Windows.Forms.TextBox()
        Me.PercentBox4 = New System.Windows.Forms.TextBox()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.ResultAmountBox1 = New System.Windows.Forms.TextBox()
        Me.ResultAmountBox2 = New System.Windows.Forms.TextBox()
        Me.ResultAmountBox3 = New System.Windows.Forms.TextBox()
        Me.ResultAmountBox4 = New System.Windows.Forms.TextBox()
        Me.SymbolLabel4 = New System.Windows.Forms.Label()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.DetailsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.DetailsLabel2 = New System.Windows.Forms.Label()
        Me.DetailsLabel1 = New System.Windows.Forms.Label()
        Me.DetailsLabel5 = New System.Windows.Forms.Label()
        Me.DetailsLabel3 = New System.Windows.Forms.Label()
        Me.DetailsLabel4 = New System.Windows.Forms.Label()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.RecordCodeBox = New System.Windows.Forms.TextBox()
        Me.RecordIdBox = New System.Windows.Forms.TextBox()
        Me.MemoBox = New System.Windows.Forms.TextBox()
        Me.TotalsBox = New System.Windows.Forms.TextBox()
        Me.ScheduleGroup = New System.Windows.Forms.GroupBox()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ExtraBox = New System.Windows.Forms.TextBox()
        Me.ExtraLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SixthBox = New System.Windows.Forms.TextBox()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ModeRadioA = New System.Windows.Forms.RadioButton()
        Me.ModeRadioB = New System.Windows.Forms.RadioButton()
        Me.ReserveBox1 = New System.Windows.Forms.TextBox()
        Me.ReserveBox2 = New System.Windows.Forms.TextBox()
        Me.FifthBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.InputGroup.SuspendLayout()
        Me.InputLayout.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.ResultLayout.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.DetailsLayout.SuspendLayout()
        Me.ScheduleGroup.SuspendLayout()
        Me.OptionsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputGroup.Controls.Add(Me.InputLayout)
        Me.InputGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "GroupBox1"
        Me.InputGroup.Size = New System.Drawing.Size(399, 140)
        Me.InputGroup.TabIndex = 0
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "COMMITTENTE"
        '
        'InputLayout
        '
        Me.InputLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputLayout.ColumnCount = 2
        Me.InputLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.1149!))
        Me.InputLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.8851!))
        Me.InputLayout.Controls.Add(Me.AmountCaption, 0, 2)
        Me.InputLayout.Controls.Add(Me.IncludeCheckBox, 1, 0)
        Me.InputLayout.Controls.Add(Me.RateCaption, 0, 3)
        Me.InputLayout.Controls.Add(Me.TotalBox, 1, 2)
        Me.InputLayout.Controls.Add(Me.RemainderBox, 1, 3)
        Me.InputLayout.Controls.Add(Me.InputTitle, 0, 0)
        Me.InputLayout.Controls.Add(Me.AmountBox, 1, 1)
        Me.InputLayout.Location = New System.Drawing.Point(3, 16)
        Me.InputLayout.Name = "TableLayoutPanel1"
        Me.InputLayout.RowCount = 4
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InputLayout.Size = New System.Drawing.Size(393, 108)
        Me.InputLayout.TabIndex = 0
        '
        'AmountCaption
        '
        Me.AmountCaption.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AmountCaption.AutoSize = True
        Me.AmountCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountCaption.Location = New System.Drawing.Point(3, 56)
        Me.AmountCaption.Name = "Label3"
        Me.AmountCaption.Size = New System.Drawing.Size(183, 26)
        Me.AmountCaption.TabIndex = 1
        Me.AmountCaption.Text = "Presso"
        Me.AmountCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IncludeCheckBox
        '
        Me.IncludeCheckBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IncludeCheckBox.AutoSize = True
        Me.IncludeCheckBox.Location = New System.Drawing.Point(192, 3)
        Me.IncludeCheckBox.Name = "CheckBox1"
        Me.IncludeCheckBox.Size = New System.Drawing.Size(198, 20)
        Me.IncludeCheckBox.TabIndex = 1
        Me.IncludeCheckBox.Text = "% (percentuale) (per calcolare)"
        Me.IncludeCheckBox.UseVisualStyleBackColor = True
        '
        'RateCaption
        '
        Me.RateCaption.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RateCaption.AutoSize = True
        Me.RateCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateCaption.Location = New System.Drawing.Point(3, 82)
        Me.RateCaption.Name = "Label2"
        Me.RateCaption.Size = New System.Drawing.Size(183, 26)
        Me.RateCaption.TabIndex = 2
        Me.RateCaption.Text = "Lavori"
        Me.RateCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalBox
        '
        Me.TotalBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotalBox.BackColor = System.Drawing.Color.Khaki
        Me.TotalBox.Enabled = False
        Me.TotalBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalBox.Location = New System.Drawing.Point(192, 59)
        Me.TotalBox.Name = "TextBox3"
        Me.TotalBox.Size = New System.Drawing.Size(198, 20)
        Me.TotalBox.TabIndex = 3
        Me.TotalBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RemainderBox
        '
        Me.RemainderBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RemainderBox.BackColor = System.Drawing.Color.Khaki
        Me.RemainderBox.Enabled = False
        Me.RemainderBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemainderBox.Location = New System.Drawing.Point(192, 85)
        Me.RemainderBox.Name = "TextBox2"
        Me.RemainderBox.Size = New System.Drawing.Size(198, 20)
        Me.RemainderBox.TabIndex = 4
        Me.RemainderBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InputTitle
        '
        Me.InputTitle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputTitle.AutoSize = True
        Me.InputTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTitle.Location = New System.Drawing.Point(3, 0)
        Me.InputTitle.Name = "Label1"
        Me.InputTitle.Size = New System.Drawing.Size(183, 26)
        Me.InputTitle.TabIndex = 0
        Me.InputTitle.Text = "Nome"
        Me.InputTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AmountBox
        '
        Me.AmountBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AmountBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountBox.Location = New System.Drawing.Point(192, 29)
        Me.AmountBox.Name = "TextBox1"
        Me.AmountBox.Size = New System.Drawing.Size(198, 20)
        Me.AmountBox.TabIndex = 2
        Me.AmountBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResultGroup
        '
        Me.ResultGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGroup.Controls.Add(Me.ResultLayout)
        Me.ResultGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultGroup.Location = New System.Drawing.Point(420, 12)
        Me.ResultGroup.Name = "GroupBox2"
        Me.ResultGroup.Size = New System.Drawing.Size(441, 123)
        Me.ResultGroup.TabIndex = 1
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "PREZZI"
        '
        'ResultLayout
        '
        Me.ResultLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultLayout.ColumnCount = 4
        Me.ResultLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ResultLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ResultLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.ResultLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ResultLayout.Controls.Add(Me.SymbolLabel1, 2, 3)
        Me.ResultLayout.Controls.Add(Me.SymbolLabel2, 2, 2)
        Me.ResultLayout.Controls.Add(Me.SymbolLabel3, 2, 1)
        Me.ResultLayout.Controls.Add(Me.ResultTitleLabel, 0, 0)
        Me.ResultLayout.Controls.Add(Me.ResultTotalLabel, 0, 1)
        Me.ResultLayout.Controls.Add(Me.ResultNetLabel, 0, 2)
        Me.ResultLayout.Controls.Add(Me.PercentBox1, 1, 0)
        Me.ResultLayout.Controls.Add(Me.PercentBox2, 1, 1)
        Me.ResultLayout.Controls.Add(Me.PercentBox3, 1, 2)
        Me.ResultLayout.Controls.Add(Me.PercentBox4, 1, 3)
        Me.ResultLayout.Controls.Add(Me.PercentLabel, 0, 3)
        Me.ResultLayout.Controls.Add(Me.ResultAmountBox1, 3, 0)
        Me.ResultLayout.Controls.Add(Me.ResultAmountBox2, 3, 1)
        Me.ResultLayout.Controls.Add(Me.ResultAmountBox3, 3, 2)
        Me.ResultLayout.Controls.Add(Me.ResultAmountBox4, 3, 3)
        Me.ResultLayout.Controls.Add(Me.SymbolLabel4, 2, 0)
        Me.ResultLayout.Location = New System.Drawing.Point(3, 16)
        Me.ResultLayout.Name = "TableLayoutPanel2"
        Me.ResultLayout.RowCount = 4
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ResultLayout.Size = New System.Drawing.Size(433, 102)
        Me.ResultLayout.TabIndex = 0
        '
        'SymbolLabel1
        '
        Me.SymbolLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SymbolLabel1.AutoSize = True
        Me.SymbolLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolLabel1.Location = New System.Drawing.Point(270, 75)
        Me.SymbolLabel1.Name = "Label11"
        Me.SymbolLabel1.Size = New System.Drawing.Size(14, 27)
        Me.SymbolLabel1.TabIndex = 15
        Me.SymbolLabel1.Text = "€"
        Me.SymbolLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SymbolLabel2
        '
        Me.SymbolLabel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SymbolLabel2.AutoSize = True
        Me.SymbolLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolLabel2.Location = New System.Drawing.Point(270, 50)
        Me.SymbolLabel2.Name = "Label12"
        Me.SymbolLabel2.Size = New System.Drawing.Size(14, 25)
        Me.SymbolLabel2.TabIndex = 14
        Me.SymbolLabel2.Text = "€"
        Me.SymbolLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SymbolLabel3
        '
        Me.SymbolLabel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SymbolLabel3.AutoSize = True
        Me.SymbolLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolLabel3.Location = New System.Drawing.Point(270, 25)
        Me.SymbolLabel3.Name = "Label13"
        Me.SymbolLabel3.Size = New System.Drawing.Size(14, 25)
        Me.SymbolLabel3.TabIndex = 13
        Me.SymbolLabel3.Text = "€"
        Me.SymbolLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResultTitleLabel
        '
        Me.ResultTitleLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultTitleLabel.AutoSize = True
        Me.ResultTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultTitleLabel.Location = New System.Drawing.Point(3, 0)
        Me.ResultTitleLabel.Name = "Label10"
        Me.ResultTitleLabel.Size = New System.Drawing.Size(175, 25)
        Me.ResultTitleLabel.TabIndex = 0
        Me.ResultTitleLabel.Text = "Totale Lavori"
        Me.ResultTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResultTotalLabel
        '
        Me.ResultTotalLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultTotalLabel.AutoSize = True
        Me.ResultTotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultTotalLabel.Location = New System.Drawing.Point(3, 25)
        Me.ResultTotalLabel.Name = "Label9"
        Me.ResultTotalLabel.Size = New System.Drawing.Size(175, 25)
        Me.ResultTotalLabel.TabIndex = 1
        Me.ResultTotalLabel.Text = "Sconto"
        Me.ResultTotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResultNetLabel
        '
        Me.ResultNetLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultNetLabel.AutoSize = True
        Me.ResultNetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultNetLabel.Location = New System.Drawing.Point(3, 50)
        Me.ResultNetLabel.Name = "Label8"
        Me.ResultNetLabel.Size = New System.Drawing.Size(175, 25)
        Me.ResultNetLabel.TabIndex = 2
        Me.ResultNetLabel.Text = "Lavori al netto dello Sconto"
        Me.ResultNetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PercentBox1
        '
        Me.PercentBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PercentBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentBox1.Location = New System.Drawing.Point(184, 3)
        Me.PercentBox1.Name = "TextBox7"
        Me.PercentBox1.Size = New System.Drawing.Size(80, 20)
        Me.PercentBox1.TabIndex = 10
        Me.PercentBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PercentBox2
        '
        Me.PercentBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PercentBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentBox2.Location = New System.Drawing.Point(184, 28)
        Me.PercentBox2.Name = "TextBox6"
        Me.PercentBox2.Size = New System.Drawing.Size(80, 20)
        Me.PercentBox2.TabIndex = 11
        Me.PercentBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PercentBox3
        '
        Me.PercentBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PercentBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentBox3.Location = New System.Drawing.Point(184, 53)
        Me.PercentBox3.Name = "TextBox5"
        Me.PercentBox3.Size = New System.Drawing.Size(80, 20)
        Me.PercentBox3.TabIndex = 12
        Me.PercentBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PercentBox4
        '
        Me.PercentBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PercentBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentBox4.Location = New System.Drawing.Point(184, 78)
        Me.PercentBox4.Name = "TextBox4"
        Me.PercentBox4.Size = New System.Drawing.Size(80, 20)
        Me.PercentBox4.TabIndex = 13
        Me.PercentBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PercentLabel
        '
        Me.PercentLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentLabel.Location = New System.Drawing.Point(3, 75)
        Me.PercentLabel.Name = "Label15"
        Me.PercentLabel.Size = New System.Drawing.Size(175, 27)
        Me.PercentLabel.TabIndex = 7
        Me.PercentLabel.Text = "Imprevisti"
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResultAmountBox1
        '
        Me.ResultAmountBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultAmountBox1.BackColor = System.Drawing.Color.Khaki
        Me.ResultAmountBox1.Enabled = False
        Me.ResultAmountBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultAmountBox1.Location = New System.Drawing.Point(290, 3)
        Me.ResultAmountBox1.Name = "Label14"
        Me.ResultAmountBox1.Size = New System.Drawing.Size(140, 20)
        Me.ResultAmountBox1.TabIndex = 8
        Me.ResultAmountBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResultAmountBox2
        '
        Me.ResultAmountBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultAmountBox2.BackColor = System.Drawing.Color.Khaki
        Me.ResultAmountBox2.Enabled = False
        Me.ResultAmountBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultAmountBox2.Location = New System.Drawing.Point(290, 28)
        Me.ResultAmountBox2.Name = "TextBox13"
        Me.ResultAmountBox2.Size = New System.Drawing.Size(140, 20)
        Me.ResultAmountBox2.TabIndex = 9
        Me.ResultAmountBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResultAmountBox3
        '
        Me.ResultAmountBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultAmountBox3.BackColor = System.Drawing.Color.Khaki
        Me.ResultAmountBox3.Enabled = False
        Me.ResultAmountBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultAmountBox3.Location = New System.Drawing.Point(290, 53)
        Me.ResultAmountBox3.Name = "TextBox12"
        Me.ResultAmountBox3.Size = New System.Drawing.Size(140, 20)
        Me.ResultAmountBox3.TabIndex = 10
        Me.ResultAmountBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResultAmountBox4
        '
        Me.ResultAmountBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultAmountBox4.BackColor = System.Drawing.Color.Khaki
        Me.ResultAmountBox4.Enabled = False
        Me.ResultAmountBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultAmountBox4.Location = New System.Drawing.Point(290, 78)
        Me.ResultAmountBox4.Name = "TextBox11"
        Me.ResultAmountBox4.Size = New System.Drawing.Size(140, 20)
        Me.ResultAmountBox4.TabIndex = 11
        Me.ResultAmountBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SymbolLabel4
        '
        Me.SymbolLabel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SymbolLabel4.AutoSize = True
        Me.SymbolLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolLabel4.Location = New System.Drawing.Point(270, 0)
        Me.SymbolLabel4.Name = "TextBox10"
        Me.SymbolLabel4.Size = New System.Drawing.Size(14, 25)
        Me.SymbolLabel4.TabIndex = 12
        Me.SymbolLabel4.Text = "€"
        Me.SymbolLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsGroup.Controls.Add(Me.DetailsLayout)
        Me.DetailsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroup.Location = New System.Drawing.Point(15, 158)
        Me.DetailsGroup.Name = "GroupBox3"
        Me.DetailsGroup.Size = New System.Drawing.Size(396, 418)
        Me.DetailsGroup.TabIndex = 2
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "NOTE CAPITOLATO"
        '
        'DetailsLayout
        '
        Me.DetailsLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLayout.ColumnCount = 2
        Me.DetailsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.1149!))
        Me.DetailsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.8851!))
        Me.DetailsLayout.Controls.Add(Me.DetailsLabel2, 0, 2)
        Me.DetailsLayout.Controls.Add(Me.DetailsLabel1, 0, 3)
        Me.DetailsLayout.Controls.Add(Me.DetailsLabel5, 0, 0)
        Me.DetailsLayout.Controls.Add(Me.DetailsLabel3, 0, 4)
        Me.DetailsLayout.Controls.Add(Me.DetailsLabel4, 0, 1)
        Me.DetailsLayout.Controls.Add(Me.NotesBox, 1, 3)
        Me.DetailsLayout.Controls.Add(Me.RecordCodeBox, 1, 0)
        Me.DetailsLayout.Controls.Add(Me.RecordIdBox, 1, 1)
        Me.DetailsLayout.Controls.Add(Me.MemoBox, 1, 4)
        Me.DetailsLayout.Controls.Add(Me.TotalsBox, 1, 2)
        Me.DetailsLayout.Location = New System.Drawing.Point(3, 16)
        Me.DetailsLayout.Name = "TableLayoutPanel3"
        Me.DetailsLayout.RowCount = 5
        Me.DetailsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.DetailsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.DetailsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.DetailsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.DetailsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.DetailsLayout.Size = New System.Drawing.Size(390, 396)
        Me.DetailsLayout.TabIndex = 0
        '
        'DetailsLabel2
        '
        Me.DetailsLabel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLabel2.AutoSize = True
        Me.DetailsLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsLabel2.Location = New System.Drawing.Point(3, 180)
        Me.DetailsLabel2.Name = "Label27"
        Me.DetailsLabel2.Size = New System.Drawing.Size(181, 86)
        Me.DetailsLabel2.TabIndex = 1
        Me.DetailsLabel2.Text = "Criteri Contabilizzazione e Metodologie Verifica di Conformita'"
        '
        'DetailsLabel1
        '
        Me.DetailsLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLabel1.AutoSize = True
        Me.DetailsLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsLabel1.Location = New System.Drawing.Point(3, 266)
        Me.DetailsLabel1.Name = "Label26"
        Me.DetailsLabel1.Size = New System.Drawing.Size(181, 72)
        Me.DetailsLabel1.TabIndex = 0
        Me.DetailsLabel1.Text = "Specifiche sulla Qualita' Prestazione e Provenienza dei Materiali"
        '
        'DetailsLabel5
        '
        Me.DetailsLabel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLabel5.AutoSize = True
        Me.DetailsLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsLabel5.Location = New System.Drawing.Point(3, 0)
        Me.DetailsLabel5.Name = "Label25"
        Me.DetailsLabel5.Size = New System.Drawing.Size(181, 107)
        Me.DetailsLabel5.TabIndex = 8
        Me.DetailsLabel5.Text = "Maestranza Convenzionale e Riunioni di Coordinamento"
        '
        'DetailsLabel3
        '
        Me.DetailsLabel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLabel3.AutoSize = True
        Me.DetailsLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsLabel3.Location = New System.Drawing.Point(3, 338)
        Me.DetailsLabel3.Name = "Label24"
        Me.DetailsLabel3.Size = New System.Drawing.Size(181, 58)
        Me.DetailsLabel3.TabIndex = 2
        Me.DetailsLabel3.Text = "Condizioni Contrattuali Particolari"
        '
        'DetailsLabel4
        '
        Me.DetailsLabel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLabel4.AutoSize = True
        Me.DetailsLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsLabel4.Location = New System.Drawing.Point(3, 107)
        Me.DetailsLabel4.Name = "Label23"
        Me.DetailsLabel4.Size = New System.Drawing.Size(181, 73)
        Me.DetailsLabel4.TabIndex = 7
        Me.DetailsLabel4.Text = "Organizzazione del Direttore di Cantiere"
        '
        'NotesBox
        '
        Me.NotesBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesBox.Location = New System.Drawing.Point(190, 269)
        Me.NotesBox.MaxLength = 120
        Me.NotesBox.Multiline = True
        Me.NotesBox.Name = "Label22"
        Me.NotesBox.Size = New System.Drawing.Size(197, 66)
        Me.NotesBox.TabIndex = 8
        '
        'RecordCodeBox
        '
        Me.RecordCodeBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecordCodeBox.BackColor = System.Drawing.Color.White
        Me.RecordCodeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordCodeBox.Location = New System.Drawing.Point(190, 3)
        Me.RecordCodeBox.MaxLength = 120
        Me.RecordCodeBox.Multiline = True
        Me.RecordCodeBox.Name = "Label21"
        Me.RecordCodeBox.Size = New System.Drawing.Size(197, 101)
        Me.RecordCodeBox.TabIndex = 5
        '
        'RecordIdBox
        '
        Me.RecordIdBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecordIdBox.BackColor = System.Drawing.Color.White
        Me.RecordIdBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordIdBox.Location = New System.Drawing.Point(190, 110)
        Me.RecordIdBox.MaxLength = 120
        Me.RecordIdBox.Multiline = True
        Me.RecordIdBox.Name = "Label20"
        Me.RecordIdBox.Size = New System.Drawing.Size(197, 67)
        Me.RecordIdBox.TabIndex = 6
        '
        'MemoBox
        '
        Me.MemoBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoBox.BackColor = System.Drawing.Color.White
        Me.MemoBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemoBox.Location = New System.Drawing.Point(190, 341)
        Me.MemoBox.MaxLength = 120
        Me.MemoBox.Multiline = True
        Me.MemoBox.Name = "Label19"
        Me.MemoBox.Size = New System.Drawing.Size(197, 52)
        Me.MemoBox.TabIndex = 9
        '
        'TotalsBox
        '
        Me.TotalsBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotalsBox.BackColor = System.Drawing.Color.White
        Me.TotalsBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalsBox.Location = New System.Drawing.Point(190, 183)
        Me.TotalsBox.MaxLength = 120
        Me.TotalsBox.Multiline = True
        Me.TotalsBox.Name = "Label18"
        Me.TotalsBox.Size = New System.Drawing.Size(197, 80)
        Me.TotalsBox.TabIndex = 7
        '
        'ScheduleGroup
        '
        Me.ScheduleGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScheduleGroup.AutoSize = True
        Me.ScheduleGroup.Controls.Add(Me.OptionsLayout)
        Me.ScheduleGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScheduleGroup.Location = New System.Drawing.Point(420, 141)
        Me.ScheduleGroup.Name = "GroupBox4"
        Me.ScheduleGroup.Size = New System.Drawing.Size(441, 247)
        Me.ScheduleGroup.TabIndex = 3
        Me.ScheduleGroup.TabStop = False
        Me.ScheduleGroup.Text = "PROTOCOLLO"
        '
        'OptionsLayout
        '
        Me.OptionsLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsLayout.ColumnCount = 2
        Me.OptionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.OptionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.OptionsLayout.Controls.Add(Me.ExtraBox, 1, 5)
        Me.OptionsLayout.Controls.Add(Me.ExtraLabel, 0, 3)
        Me.OptionsLayout.Controls.Add(Me.FifthLabel, 0, 4)
        Me.OptionsLayout.Controls.Add(Me.SixthBox, 1, 6)
        Me.OptionsLayout.Controls.Add(Me.SixthLabel, 0, 5)
        Me.OptionsLayout.Controls.Add(Me.FooterLabel, 0, 6)
        Me.OptionsLayout.Controls.Add(Me.ModeRadioA, 0, 0)
        Me.OptionsLayout.Controls.Add(Me.ModeRadioB, 0, 1)
        Me.OptionsLayout.Controls.Add(Me.ReserveBox1, 1, 3)
        Me.OptionsLayout.Controls.Add(Me.ReserveBox2, 1, 4)
        Me.OptionsLayout.Controls.Add(Me.FifthBox, 1, 1)
        Me.OptionsLayout.Controls.Add(Me.StatusLabel, 0, 2)
        Me.OptionsLayout.Location = New System.Drawing.Point(4, 14)
        Me.OptionsLayout.Name = "TableLayoutPanel4"
        Me.OptionsLayout.RowCount = 7
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OptionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OptionsLayout.Size = New System.Drawing.Size(432, 223)
        Me.OptionsLayout.TabIndex = 1
        '
        'ExtraBox
        '
        Me.ExtraBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExtraBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraBox.Location = New System.Drawing.Point(223, 157)
        Me.ExtraBox.Name = "TextBox19"
        Me.ExtraBox.Size = New System.Drawing.Size(206, 20)
        Me.ExtraBox.TabIndex = 20
        '
        'ExtraLabel
        '
        Me.ExtraLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExtraLabel.AutoSize = True
        Me.ExtraLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraLabel.Location = New System.Drawing.Point(3, 76)
        Me.ExtraLabel.Name = "Label65"
        Me.ExtraLabel.Size = New System.Drawing.Size(214, 39)
        Me.ExtraLabel.TabIndex = 2
        Me.ExtraLabel.Text = "Protocollo"
        Me.ExtraLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FifthLabel
        '
        Me.FifthLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel.Location = New System.Drawing.Point(3, 115)
        Me.FifthLabel.Name = "Label66"
        Me.FifthLabel.Size = New System.Drawing.Size(214, 39)
        Me.FifthLabel.TabIndex = 7
        Me.FifthLabel.Text = "Lavorazioni"
        Me.FifthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SixthBox
        '
        Me.SixthBox.AcceptsReturn = True
        Me.SixthBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SixthBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthBox.Location = New System.Drawing.Point(223, 183)
        Me.SixthBox.Name = "TextBox18"
        Me.SixthBox.Size = New System.Drawing.Size(206, 20)
        Me.SixthBox.TabIndex = 21
        '
        'SixthLabel
        '
        Me.SixthLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel.Location = New System.Drawing.Point(3, 154)
        Me.SixthLabel.Name = "Label63"
        Me.SixthLabel.Size = New System.Drawing.Size(214, 26)
        Me.SixthLabel.TabIndex = 9
        Me.SixthLabel.Text = "Indicazione Lavorazione"
        Me.SixthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterLabel
        '
        Me.FooterLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.Location = New System.Drawing.Point(3, 180)
        Me.FooterLabel.Name = "Label60"
        Me.FooterLabel.Size = New System.Drawing.Size(214, 43)
        Me.FooterLabel.TabIndex = 10
        Me.FooterLabel.Text = "Tipo Contabilita'"
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModeRadioA
        '
        Me.ModeRadioA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModeRadioA.AutoSize = True
        Me.ModeRadioA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeRadioA.Location = New System.Drawing.Point(3, 3)
        Me.ModeRadioA.Name = "RadioButton2"
        Me.ModeRadioA.Size = New System.Drawing.Size(214, 17)
        Me.ModeRadioA.TabIndex = 14
        Me.ModeRadioA.TabStop = True
        Me.ModeRadioA.Text = "Parere"
        Me.ModeRadioA.UseVisualStyleBackColor = True
        '
        'ModeRadioB
        '
        Me.ModeRadioB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModeRadioB.AutoSize = True
        Me.ModeRadioB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeRadioB.Location = New System.Drawing.Point(3, 26)
        Me.ModeRadioB.Name = "RadioButton1"
        Me.ModeRadioB.Size = New System.Drawing.Size(214, 34)
        Me.ModeRadioB.TabIndex = 15
        Me.ModeRadioB.TabStop = True
        Me.ModeRadioB.Text = "Valore"
        Me.ModeRadioB.UseVisualStyleBackColor = True
        '
        'ReserveBox1
        '
        Me.ReserveBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReserveBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReserveBox1.Location = New System.Drawing.Point(223, 79)
        Me.ReserveBox1.Name = "Label50"
        Me.ReserveBox1.Size = New System.Drawing.Size(206, 20)
        Me.ReserveBox1.TabIndex = 18
        '
        'ReserveBox2
        '
        Me.ReserveBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReserveBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReserveBox2.Location = New System.Drawing.Point(223, 118)
        Me.ReserveBox2.Name = "Label49"
        Me.ReserveBox2.Size = New System.Drawing.Size(206, 20)
        Me.ReserveBox2.TabIndex = 19
        '
        'FifthBox
        '
        Me.FifthBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FifthBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthBox.Location = New System.Drawing.Point(223, 33)
        Me.FifthBox.Name = "Label48"
        Me.FifthBox.Size = New System.Drawing.Size(206, 20)
        Me.FifthBox.TabIndex = 16
        Me.FifthBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(3, 63)
        Me.StatusLabel.Name = "Label1539134472197942"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 13)
        Me.StatusLabel.TabIndex = 22
        '
        'ApplyButton
        '
        Me.ApplyButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ApplyButton.Location = New System.Drawing.Point(585, 425)
        Me.ApplyButton.MinimumSize = New System.Drawing.Size(50, 28)
        Me.ApplyButton.Name = "Button3"
        Me.ApplyButton.Size = New System.Drawing.Size(122, 28)
        Me.ApplyButton.TabIndex = 23
        Me.ApplyButton.Text = "Compilazione"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(420, 425)
        Me.CancelButton.MinimumSize = New System.Drawing.Size(50, 28)
        Me.CancelButton.Name = "Button4"
        Me.CancelButton.Size = New System.Drawing.Size(122, 28)
        Me.CancelButton.TabIndex = 22
        Me.CancelButton.Text = "Cancella"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Location = New System.Drawing.Point(739, 425)
        Me.CloseButton.MinimumSize = New System.Drawing.Size(50, 28)
        Me.CloseButton.Name = "Button9"
        Me.CloseButton.Size = New System.Drawing.Size(122, 28)
        Me.CloseButton.TabIndex = 24
        Me.CloseButton.Text = "Chiudi"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'PriceCalculatorForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 589)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.ScheduleGroup)
        Me.Controls.Add(Me.DetailsGroup)
        Me.Controls.Add(Me.ResultGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "cm"
        Me.Text = "Gestione Stato Avanzamento Lavori"
        Me.InputGroup.ResumeLayout(False)
        Me.InputLayout.ResumeLayout(False)
        Me.InputLayout.PerformLayout()
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultLayout.ResumeLayout(False)
        Me.ResultLayout.PerformLayout()
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsLayout.ResumeLayout(False)
        Me.DetailsLayout.PerformLayout()
        Me.ScheduleGroup.ResumeLayout(False)
        Me.OptionsLayout.ResumeLayout(False)
        Me.OptionsLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InputLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents InputTitle As System.Windows.Forms.Label
    Friend WithEvents AmountCaption As System.Windows.Forms.Label
    Friend WithEvents RateCaption As System.Windows.Forms.Label
    Friend WithEvents AmountBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalBox As System.Windows.Forms.TextBox
    Friend WithEvents RemainderBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ResultTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ResultTotalLabel As System.Windows.Forms.Label
    Friend WithEvents ResultNetLabel As System.Windows.Forms.Label
    Friend WithEvents PercentBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PercentBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PercentBox3 As System.Windows.Forms.TextBox
    Friend WithEvents PercentBox4 As System.Windows.Forms.TextBox
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents ResultAmountBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ResultAmountBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ResultAmountBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ResultAmountBox4 As System.Windows.Forms.TextBox
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetailsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DetailsLabel1 As System.Windows.Forms.Label
    Friend WithEvents DetailsLabel2 As System.Windows.Forms.Label
    Friend WithEvents DetailsLabel3 As System.Windows.Forms.Label
    Friend WithEvents NotesBox As System.Windows.Forms.TextBox
    Friend WithEvents MemoBox As System.Windows.Forms.TextBox
    Friend WithEvents ScheduleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents SymbolLabel1 As System.Windows.Forms.Label
    Friend WithEvents SymbolLabel2 As System.Windows.Forms.Label
    Friend WithEvents SymbolLabel3 As System.Windows.Forms.Label
    Friend WithEvents SymbolLabel4 As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents DetailsLabel4 As System.Windows.Forms.Label
    Friend WithEvents RecordIdBox As System.Windows.Forms.TextBox
    Friend WithEvents RecordCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents DetailsLabel5 As System.Windows.Forms.Label
    Friend WithEvents IncludeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TotalsBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExtraBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraLabel As System.Windows.Forms.Label
    Friend WithEvents FifthBox As System.Windows.Forms.TextBox
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthBox As System.Windows.Forms.TextBox
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents ModeRadioA As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioB As System.Windows.Forms.RadioButton
    Friend WithEvents ReserveBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ReserveBox2 As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
