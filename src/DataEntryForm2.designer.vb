Partial Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataEntryForm2))
        SetFirstLabel(New System.Windows.Forms.Label())
        SetSecondLabel(New System.Windows.Forms.Label())
        SetThirdLabel(New System.Windows.Forms.Label())
        SetFourthLabel(New System.Windows.Forms.Label())
        SetFirstTextBox(New System.Windows.Forms.TextBox())
        SetSecondTextBox(New System.Windows.Forms.TextBox())
        SetDateTimePicker(New System.Windows.Forms.DateTimePicker())
        SetGroupBox(New System.Windows.Forms.GroupBox())
        SetThirtySeventhLabel(New System.Windows.Forms.Label())
        SetFifthLabel(New System.Windows.Forms.Label())
        SetThirtyEighthLabel(New System.Windows.Forms.Label())
        SetThirdTextBox(New System.Windows.Forms.TextBox())
        SetSixthLabel(New System.Windows.Forms.Label())
        SetSeventhLabel(New System.Windows.Forms.Label())
        SetFourthTextBox(New System.Windows.Forms.TextBox())
        SetNameTextBox(New System.Windows.Forms.TextBox())
        SetSecondGroupBox(New System.Windows.Forms.GroupBox())
        SetSixthTextBox(New System.Windows.Forms.TextBox())
        SetSeventhTextBox(New System.Windows.Forms.TextBox())
        SetEighthLabel(New System.Windows.Forms.Label())
        SetNinthLabel(New System.Windows.Forms.Label())
        SetNineteenthTextBox(New System.Windows.Forms.TextBox())
        SetTwentiethTextBox(New System.Windows.Forms.TextBox())
        SetFirstLayoutPanel(New System.Windows.Forms.TableLayoutPanel())
        SetTenthLabel(New System.Windows.Forms.Label())
        SetEleventhLabel(New System.Windows.Forms.Label())
        SetTwelfthLabel(New System.Windows.Forms.Label())
        SetThirteenthLabel(New System.Windows.Forms.Label())
        SetFourteenthLabel(New System.Windows.Forms.Label())
        SetFifteenthLabel(New System.Windows.Forms.Label())
        SetEighthTextBox(New System.Windows.Forms.TextBox())
        SetNinthTextBox(New System.Windows.Forms.TextBox())
        SetTenthTextBox(New System.Windows.Forms.TextBox())
        SetEleventhTextBox(New System.Windows.Forms.TextBox())
        SetSixteenthLabel(New System.Windows.Forms.Label())
        SetTwelfthTextBox(New System.Windows.Forms.TextBox())
        SetThirteenthTextBox(New System.Windows.Forms.TextBox())
        SetFourteenthTextBox(New System.Windows.Forms.TextBox())
        SetFifteenthTextBox(New System.Windows.Forms.TextBox())
        SetSeventeenthLabel(New System.Windows.Forms.Label())
        SetTwentyFirstTextBox(New System.Windows.Forms.TextBox())
        SetTwentySecondTextBox(New System.Windows.Forms.TextBox())
        SetThirdGroupBox(New System.Windows.Forms.GroupBox())
        SetTwentyThirdTextBox(New System.Windows.Forms.TextBox())
        SetTwentyFourthTextBox(New System.Windows.Forms.TextBox())
        SetTwentySecondLabel(New System.Windows.Forms.Label())
        SetTwentyThirdLabel(New System.Windows.Forms.Label())
        SetSecondLayoutPanel(New System.Windows.Forms.TableLayoutPanel())
        SetTwentyFourthLabel(New System.Windows.Forms.Label())
        SetTwentyFifthLabel(New System.Windows.Forms.Label())
        SetTwentySixthLabel(New System.Windows.Forms.Label())
        SetTwentySeventhLabel(New System.Windows.Forms.Label())
        SetTwentyEighthLabel(New System.Windows.Forms.Label())
        SetTwentyNinthLabel(New System.Windows.Forms.Label())
        SetTwentyFifthTextBox(New System.Windows.Forms.TextBox())
        SetTwentySixthTextBox(New System.Windows.Forms.TextBox())
        SetTwentySeventhTextBox(New System.Windows.Forms.TextBox())
        SetTwentyEighthTextBox(New System.Windows.Forms.TextBox())
        SetThirtiethLabel(New System.Windows.Forms.Label())
        SetTwentyNinthTextBox(New System.Windows.Forms.TextBox())
        SetThirtiethTextBox(New System.Windows.Forms.TextBox())
        SetThirtyFirstTextBox(New System.Windows.Forms.TextBox())
        SetThirtySecondLabel(New System.Windows.Forms.TextBox())
        SetThirtyThirdLabel(New System.Windows.Forms.Label())
        SetThirtySecondTextBox(New System.Windows.Forms.TextBox())
        SetFourthGroupBox(New System.Windows.Forms.GroupBox())
        SetThirtyThirdTextBox(New System.Windows.Forms.TextBox())
        SetThirtyFourthTextBox(New System.Windows.Forms.TextBox())
        SetThirtyFourthLabel(New System.Windows.Forms.Label())
        SetThirtyFifthLabel(New System.Windows.Forms.Label())
        SetThirdLayoutPanel(New System.Windows.Forms.TableLayoutPanel())
        SetThirtySixthLabel(New System.Windows.Forms.Label())
        SetThirtyNinthLabel(New System.Windows.Forms.Label())
        SetFortiethLabel(New System.Windows.Forms.Label())
        SetFortyFirstLabel(New System.Windows.Forms.Label())
        SetFortySecondLabel(New System.Windows.Forms.Label())
        SetFortyThirdLabel(New System.Windows.Forms.Label())
        SetThirtyFifthTextBox(New System.Windows.Forms.TextBox())
        SetThirtySixthTextBox(New System.Windows.Forms.TextBox())
        SetThirtySeventhTextBox(New System.Windows.Forms.TextBox())
        SetThirtyEighthTextBox(New System.Windows.Forms.TextBox())
        SetFortyFourthLabel(New System.Windows.Forms.Label())
        SetThirtyNinthTextBox(New System.Windows.Forms.TextBox())
        SetFortiethTextBox(New System.Windows.Forms.TextBox())
        SetFortyFirstTextBox(New System.Windows.Forms.TextBox())
        SetFortySecondTextBox(New System.Windows.Forms.TextBox())
        SetFortyFifthLabel(New System.Windows.Forms.Label())
        SetFortyThirdTextBox(New System.Windows.Forms.TextBox())
        SetFortyFourthTextBox(New System.Windows.Forms.TextBox())
        SetFortyFifthTextBox(New System.Windows.Forms.TextBox())
        SetFortySixthTextBox(New System.Windows.Forms.TextBox())
        SetFortySeventhTextBox(New System.Windows.Forms.TextBox())
        SetFortyEighthTextBox(New System.Windows.Forms.TextBox())
        SetFortyNinthTextBox(New System.Windows.Forms.TextBox())
        SetFiftiethTextBox(New System.Windows.Forms.TextBox())
        SetFiftyFirstTextBox(New System.Windows.Forms.TextBox())
        SetFiftySecondTextBox(New System.Windows.Forms.TextBox())
        SetFiftyThirdTextBox(New System.Windows.Forms.TextBox())
        SetFiftyFourthTextBox(New System.Windows.Forms.TextBox())
        SetFiftyFifthTextBox(New System.Windows.Forms.TextBox())
        SetEighteenthLabel(New System.Windows.Forms.Label())
        SetSixteenthTextBox(New System.Windows.Forms.TextBox())
        SetNineteenthLabel(New System.Windows.Forms.Label())
        SetSeventeenthTextBox(New System.Windows.Forms.TextBox())
        SetEighteenthTextBox(New System.Windows.Forms.TextBox())
        SetTwentiethLabel(New System.Windows.Forms.Label())
        SetTwentyFirstLabel(New System.Windows.Forms.Label())
        SetSubmitButton(New System.Windows.Forms.Button())
        SetCancelButton(New System.Windows.Forms.Button())
        SetThirdButton(New System.Windows.Forms.Button())
        SetFiftySixthTextBox(New System.Windows.Forms.TextBox())
        SetFortySixthLabel(New System.Windows.Forms.Label())
        SetCommentTextBox(New System.Windows.Forms.TextBox())
        GetGroupBox().SuspendLayout()
        GetSecondGroupBox().SuspendLayout()
        GetFirstLayoutPanel().SuspendLayout()
        GetThirdGroupBox().SuspendLayout()
        GetSecondLayoutPanel().SuspendLayout()
        GetFourthGroupBox().SuspendLayout()
        GetThirdLayoutPanel().SuspendLayout()
        Me.SuspendLayout()
        '
        GetFirstLabel().AutoSize = True
        GetFirstLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFirstLabel().Location = New System.Drawing.Point(13, 13)
        GetFirstLabel().Name = StringDecoder.Decode(-413584846)
        GetFirstLabel().Size = New System.Drawing.Size(268, 18)
        GetFirstLabel().TabIndex = 1
        GetFirstLabel().Text = StringDecoder.Decode(-413576115)
        '
        GetSecondLabel().AutoSize = True
        GetSecondLabel().Location = New System.Drawing.Point(16, 48)
        GetSecondLabel().Name = StringDecoder.Decode(-413577978)
        GetSecondLabel().Size = New System.Drawing.Size(79, 13)
        GetSecondLabel().TabIndex = 3
        GetSecondLabel().Text = StringDecoder.Decode(-413576081)
        '
        GetThirdLabel().AutoSize = True
        GetThirdLabel().Location = New System.Drawing.Point(16, 75)
        GetThirdLabel().Name = StringDecoder.Decode(-413577892)
        GetThirdLabel().Size = New System.Drawing.Size(108, 13)
        GetThirdLabel().TabIndex = 4
        GetThirdLabel().Text = StringDecoder.Decode(-413577170)
        '
        GetFourthLabel().AutoSize = True
        GetFourthLabel().Location = New System.Drawing.Point(16, 102)
        GetFourthLabel().Name = StringDecoder.Decode(-413577434)
        GetFourthLabel().Size = New System.Drawing.Size(226, 13)
        GetFourthLabel().TabIndex = 5
        GetFourthLabel().Text = StringDecoder.Decode(-413577150)
        '
        GetFirstTextBox().Location = New System.Drawing.Point(301, 72)
        GetFirstTextBox().Name = StringDecoder.Decode(-413575184)
        GetFirstTextBox().ReadOnly = True
        GetFirstTextBox().Size = New System.Drawing.Size(238, 20)
        GetFirstTextBox().TabIndex = 7
        GetFirstTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        GetFirstTextBox().Visible = False
        '
        GetSecondTextBox().Location = New System.Drawing.Point(271, 98)
        GetSecondTextBox().Name = StringDecoder.Decode(-413575191)
        GetSecondTextBox().ReadOnly = True
        GetSecondTextBox().Size = New System.Drawing.Size(238, 20)
        GetSecondTextBox().TabIndex = 8
        GetSecondTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetDateTimePicker().Location = New System.Drawing.Point(271, 46)
        GetDateTimePicker().Name = StringDecoder.Decode(-413575423)
        GetDateTimePicker().Size = New System.Drawing.Size(238, 20)
        GetDateTimePicker().TabIndex = 9
        '
        GetGroupBox().Controls.Add(GetThirtySeventhLabel())
        GetGroupBox().Controls.Add(GetFifthLabel())
        GetGroupBox().Location = New System.Drawing.Point(16, 129)
        GetGroupBox().Name = StringDecoder.Decode(-413577885)
        GetGroupBox().Size = New System.Drawing.Size(502, 68)
        GetGroupBox().TabIndex = 10
        GetGroupBox().TabStop = False
        GetGroupBox().Text = StringDecoder.Decode(-413575366)
        '
        GetThirtySeventhLabel().AutoSize = True
        GetThirtySeventhLabel().Location = New System.Drawing.Point(10, 20)
        GetThirtySeventhLabel().Name = StringDecoder.Decode(-413575298)
        GetThirtySeventhLabel().Size = New System.Drawing.Size(287, 13)
        GetThirtySeventhLabel().TabIndex = 15
        GetThirtySeventhLabel().Text = StringDecoder.Decode(-413576296)
        '
        GetFifthLabel().AutoSize = True
        GetFifthLabel().Location = New System.Drawing.Point(9, 42)
        GetFifthLabel().Name = StringDecoder.Decode(-413579655)
        GetFifthLabel().Size = New System.Drawing.Size(152, 13)
        GetFifthLabel().TabIndex = 14
        GetFifthLabel().Text = StringDecoder.Decode(-413576251)
        '
        GetThirtyEighthLabel().AutoSize = True
        GetThirtyEighthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyEighthLabel().Location = New System.Drawing.Point(288, 17)
        GetThirtyEighthLabel().Name = StringDecoder.Decode(-413575661)
        GetThirtyEighthLabel().Size = New System.Drawing.Size(45, 13)
        GetThirtyEighthLabel().TabIndex = 12
        GetThirtyEighthLabel().Text = StringDecoder.Decode(-413580912)
        '
        GetThirdTextBox().Location = New System.Drawing.Point(271, 168)
        GetThirdTextBox().Name = StringDecoder.Decode(-413576211)
        GetThirdTextBox().ReadOnly = True
        GetThirdTextBox().Size = New System.Drawing.Size(238, 20)
        GetThirdTextBox().TabIndex = 15
        GetThirdTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetSixthLabel().AutoSize = True
        GetSixthLabel().Location = New System.Drawing.Point(19, 474)
        GetSixthLabel().Name = StringDecoder.Decode(-413578175)
        GetSixthLabel().Size = New System.Drawing.Size(195, 13)
        GetSixthLabel().TabIndex = 16
        GetSixthLabel().Text = StringDecoder.Decode(-413576446)
        '
        GetSeventhLabel().AutoSize = True
        GetSeventhLabel().Location = New System.Drawing.Point(16, 235)
        GetSeventhLabel().Name = StringDecoder.Decode(-413578034)
        GetSeventhLabel().Size = New System.Drawing.Size(171, 13)
        GetSeventhLabel().TabIndex = 17
        GetSeventhLabel().Text = StringDecoder.Decode(-413576353)
        '
        GetFourthTextBox().Location = New System.Drawing.Point(271, 471)
        GetFourthTextBox().Name = StringDecoder.Decode(-413575489)
        GetFourthTextBox().ReadOnly = True
        GetFourthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFourthTextBox().TabIndex = 18
        GetFourthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFifthTextBox().Location = New System.Drawing.Point(271, 232)
        GetFifthTextBox().Name = StringDecoder.Decode(-413576346)
        GetFifthTextBox().ReadOnly = True
        GetFifthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFifthTextBox().TabIndex = 19
        GetFifthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetSecondGroupBox().Controls.Add(GetSixthTextBox())
        GetSecondGroupBox().Controls.Add(GetSeventhTextBox())
        GetSecondGroupBox().Controls.Add(GetEighthLabel())
        GetSecondGroupBox().Controls.Add(GetNinthLabel())
        GetSecondGroupBox().Controls.Add(GetNineteenthTextBox())
        GetSecondGroupBox().Controls.Add(GetTwentiethTextBox())
        GetSecondGroupBox().Controls.Add(GetFirstLayoutPanel())
        GetSecondGroupBox().Controls.Add(GetTwentyFirstTextBox())
        GetSecondGroupBox().Controls.Add(GetTwentySecondTextBox())
        GetSecondGroupBox().Controls.Add(GetThirdGroupBox())
        GetSecondGroupBox().Controls.Add(GetThirtySecondTextBox())
        GetSecondGroupBox().Controls.Add(GetFourthGroupBox())
        GetSecondGroupBox().Controls.Add(GetFortyThirdTextBox())
        GetSecondGroupBox().Controls.Add(GetFortyFourthTextBox())
        GetSecondGroupBox().Controls.Add(GetFortyFifthTextBox())
        GetSecondGroupBox().Controls.Add(GetFortySixthTextBox())
        GetSecondGroupBox().Controls.Add(GetFortySeventhTextBox())
        GetSecondGroupBox().Controls.Add(GetFortyEighthTextBox())
        GetSecondGroupBox().Controls.Add(GetFortyNinthTextBox())
        GetSecondGroupBox().Controls.Add(GetFiftiethTextBox())
        GetSecondGroupBox().Controls.Add(GetFiftyFirstTextBox())
        GetSecondGroupBox().Controls.Add(GetFiftySecondTextBox())
        GetSecondGroupBox().Controls.Add(GetFiftyThirdTextBox())
        GetSecondGroupBox().Controls.Add(GetFiftyFourthTextBox())
        GetSecondGroupBox().Controls.Add(GetFiftyFifthTextBox())
        GetSecondGroupBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetSecondGroupBox().Location = New System.Drawing.Point(19, 287)
        GetSecondGroupBox().Name = StringDecoder.Decode(-413578093)
        GetSecondGroupBox().Size = New System.Drawing.Size(499, 180)
        GetSecondGroupBox().TabIndex = 20
        GetSecondGroupBox().TabStop = False
        GetSecondGroupBox().Text = StringDecoder.Decode(-413576558)
        '
        GetSixthTextBox().Location = New System.Drawing.Point(252, 152)
        GetSixthTextBox().Name = StringDecoder.Decode(-413576524)
        GetSixthTextBox().Size = New System.Drawing.Size(238, 20)
        GetSixthTextBox().TabIndex = 4
        GetSixthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetSeventhTextBox().Location = New System.Drawing.Point(252, 125)
        GetSeventhTextBox().Name = StringDecoder.Decode(-413576490)
        GetSeventhTextBox().ReadOnly = True
        GetSeventhTextBox().Size = New System.Drawing.Size(238, 20)
        GetSeventhTextBox().TabIndex = 3
        GetSeventhTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetEighthLabel().AutoSize = True
        GetEighthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetEighthLabel().Location = New System.Drawing.Point(1, 155)
        GetEighthLabel().Name = StringDecoder.Decode(-413576503)
        GetEighthLabel().Size = New System.Drawing.Size(176, 13)
        GetEighthLabel().TabIndex = 2
        GetEighthLabel().Text = StringDecoder.Decode(-413576449)
        '
        GetNinthLabel().AutoSize = True
        GetNinthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNinthLabel().Location = New System.Drawing.Point(1, 128)
        GetNinthLabel().Name = StringDecoder.Decode(-413576704)
        GetNinthLabel().Size = New System.Drawing.Size(173, 13)
        GetNinthLabel().TabIndex = 1
        GetNinthLabel().Text = StringDecoder.Decode(-413576650)
        '
        GetNineteenthTextBox().Location = New System.Drawing.Point(252, 236)
        GetNineteenthTextBox().Name = StringDecoder.Decode(-413576613)
        GetNineteenthTextBox().Size = New System.Drawing.Size(238, 20)
        GetNineteenthTextBox().TabIndex = 25
        GetNineteenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetTwentiethTextBox().Location = New System.Drawing.Point(252, 236)
        GetTwentiethTextBox().Name = StringDecoder.Decode(-413576629)
        GetTwentiethTextBox().Size = New System.Drawing.Size(238, 20)
        GetTwentiethTextBox().TabIndex = 25
        '
        GetFirstLayoutPanel().ColumnCount = 4
        GetFirstLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        GetFirstLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        GetFirstLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        GetFirstLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        GetFirstLayoutPanel().Controls.Add(GetTenthLabel(), 2, 3)
        GetFirstLayoutPanel().Controls.Add(GetEleventhLabel(), 2, 2)
        GetFirstLayoutPanel().Controls.Add(GetTwelfthLabel(), 2, 1)
        GetFirstLayoutPanel().Controls.Add(GetThirteenthLabel(), 0, 0)
        GetFirstLayoutPanel().Controls.Add(GetFourteenthLabel(), 0, 1)
        GetFirstLayoutPanel().Controls.Add(GetFifteenthLabel(), 0, 2)
        GetFirstLayoutPanel().Controls.Add(GetEighthTextBox(), 1, 0)
        GetFirstLayoutPanel().Controls.Add(GetNinthTextBox(), 1, 1)
        GetFirstLayoutPanel().Controls.Add(GetTenthTextBox(), 1, 2)
        GetFirstLayoutPanel().Controls.Add(GetEleventhTextBox(), 1, 3)
        GetFirstLayoutPanel().Controls.Add(GetSixteenthLabel(), 0, 3)
        GetFirstLayoutPanel().Controls.Add(GetTwelfthTextBox(), 3, 0)
        GetFirstLayoutPanel().Controls.Add(GetThirteenthTextBox(), 3, 1)
        GetFirstLayoutPanel().Controls.Add(GetFourteenthTextBox(), 3, 2)
        GetFirstLayoutPanel().Controls.Add(GetFifteenthTextBox(), 3, 3)
        GetFirstLayoutPanel().Controls.Add(GetSeventeenthLabel(), 2, 0)
        GetFirstLayoutPanel().Location = New System.Drawing.Point(3, 16)
        GetFirstLayoutPanel().Name = StringDecoder.Decode(-413576581)
        GetFirstLayoutPanel().RowCount = 4
        GetFirstLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetFirstLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetFirstLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetFirstLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetFirstLayoutPanel().Size = New System.Drawing.Size(490, 102)
        GetFirstLayoutPanel().TabIndex = 0
        '
        GetTenthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTenthLabel().AutoSize = True
        GetTenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTenthLabel().Location = New System.Drawing.Point(339, 75)
        GetTenthLabel().Name = StringDecoder.Decode(-413569645)
        GetTenthLabel().Size = New System.Drawing.Size(14, 27)
        GetTenthLabel().TabIndex = 15
        GetTenthLabel().Text = StringDecoder.Decode(-413579079)
        GetTenthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetEleventhLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetEleventhLabel().AutoSize = True
        GetEleventhLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetEleventhLabel().Location = New System.Drawing.Point(339, 50)
        GetEleventhLabel().Name = StringDecoder.Decode(-413569663)
        GetEleventhLabel().Size = New System.Drawing.Size(14, 25)
        GetEleventhLabel().TabIndex = 14
        GetEleventhLabel().Text = StringDecoder.Decode(-413579079)
        GetEleventhLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetTwelfthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwelfthLabel().AutoSize = True
        GetTwelfthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwelfthLabel().Location = New System.Drawing.Point(339, 25)
        GetTwelfthLabel().Name = StringDecoder.Decode(-413578188)
        GetTwelfthLabel().Size = New System.Drawing.Size(14, 25)
        GetTwelfthLabel().TabIndex = 13
        GetTwelfthLabel().Text = StringDecoder.Decode(-413579079)
        GetTwelfthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetThirteenthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetThirteenthLabel().AutoSize = True
        GetThirteenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirteenthLabel().Location = New System.Drawing.Point(3, 0)
        GetThirteenthLabel().Name = StringDecoder.Decode(-413578053)
        GetThirteenthLabel().Size = New System.Drawing.Size(244, 25)
        GetThirteenthLabel().TabIndex = 0
        GetThirteenthLabel().Text = StringDecoder.Decode(-413569609)
        GetThirteenthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetFourteenthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFourteenthLabel().AutoSize = True
        GetFourteenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFourteenthLabel().Location = New System.Drawing.Point(3, 25)
        GetFourteenthLabel().Name = StringDecoder.Decode(-413578008)
        GetFourteenthLabel().Size = New System.Drawing.Size(244, 25)
        GetFourteenthLabel().TabIndex = 1
        GetFourteenthLabel().Text = StringDecoder.Decode(-413569623)
        GetFourteenthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetFifteenthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFifteenthLabel().AutoSize = True
        GetFifteenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFifteenthLabel().Location = New System.Drawing.Point(3, 50)
        GetFifteenthLabel().Name = StringDecoder.Decode(-413573749)
        GetFifteenthLabel().Size = New System.Drawing.Size(244, 25)
        GetFifteenthLabel().TabIndex = 2
        GetFifteenthLabel().Text = StringDecoder.Decode(-413569548)
        GetFifteenthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetEighthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetEighthTextBox().Location = New System.Drawing.Point(253, 3)
        GetEighthTextBox().Name = StringDecoder.Decode(-413569773)
        GetEighthTextBox().Size = New System.Drawing.Size(80, 20)
        GetEighthTextBox().TabIndex = 3
        GetEighthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetNinthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNinthTextBox().Location = New System.Drawing.Point(253, 28)
        GetNinthTextBox().Name = StringDecoder.Decode(-413569789)
        GetNinthTextBox().Size = New System.Drawing.Size(80, 20)
        GetNinthTextBox().TabIndex = 4
        GetNinthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetTenthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTenthTextBox().Location = New System.Drawing.Point(253, 53)
        GetTenthTextBox().Name = StringDecoder.Decode(-413569736)
        GetTenthTextBox().Size = New System.Drawing.Size(80, 20)
        GetTenthTextBox().TabIndex = 5
        GetTenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetEleventhTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetEleventhTextBox().Location = New System.Drawing.Point(253, 78)
        GetEleventhTextBox().Name = StringDecoder.Decode(-413569705)
        GetEleventhTextBox().Size = New System.Drawing.Size(80, 20)
        GetEleventhTextBox().TabIndex = 6
        GetEleventhTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetSixteenthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetSixteenthLabel().AutoSize = True
        GetSixteenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetSixteenthLabel().Location = New System.Drawing.Point(3, 75)
        GetSixteenthLabel().Name = StringDecoder.Decode(-413569726)
        GetSixteenthLabel().Size = New System.Drawing.Size(244, 27)
        GetSixteenthLabel().TabIndex = 7
        GetSixteenthLabel().Text = StringDecoder.Decode(-413569680)
        GetSixteenthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetTwelfthTextBox().BackColor = System.Drawing.Color.Khaki
        GetTwelfthTextBox().Enabled = False
        GetTwelfthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwelfthTextBox().Location = New System.Drawing.Point(359, 3)
        GetTwelfthTextBox().Name = StringDecoder.Decode(-413569894)
        GetTwelfthTextBox().Size = New System.Drawing.Size(128, 20)
        GetTwelfthTextBox().TabIndex = 8
        GetTwelfthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetThirteenthTextBox().BackColor = System.Drawing.Color.Khaki
        GetThirteenthTextBox().Enabled = False
        GetThirteenthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirteenthTextBox().Location = New System.Drawing.Point(359, 28)
        GetThirteenthTextBox().Name = StringDecoder.Decode(-413569859)
        GetThirteenthTextBox().Size = New System.Drawing.Size(128, 20)
        GetThirteenthTextBox().TabIndex = 9
        GetThirteenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFourteenthTextBox().BackColor = System.Drawing.Color.Khaki
        GetFourteenthTextBox().Enabled = False
        GetFourteenthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFourteenthTextBox().Location = New System.Drawing.Point(359, 53)
        GetFourteenthTextBox().Name = StringDecoder.Decode(-413569827)
        GetFourteenthTextBox().Size = New System.Drawing.Size(128, 20)
        GetFourteenthTextBox().TabIndex = 10
        GetFourteenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFifteenthTextBox().BackColor = System.Drawing.Color.Khaki
        GetFifteenthTextBox().Enabled = False
        GetFifteenthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFifteenthTextBox().Location = New System.Drawing.Point(359, 78)
        GetFifteenthTextBox().Name = StringDecoder.Decode(-413569805)
        GetFifteenthTextBox().Size = New System.Drawing.Size(128, 20)
        GetFifteenthTextBox().TabIndex = 11
        GetFifteenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetSeventeenthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetSeventeenthLabel().AutoSize = True
        GetSeventeenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetSeventeenthLabel().Location = New System.Drawing.Point(339, 0)
        GetSeventeenthLabel().Name = StringDecoder.Decode(-413570031)
        GetSeventeenthLabel().Size = New System.Drawing.Size(14, 25)
        GetSeventeenthLabel().TabIndex = 12
        GetSeventeenthLabel().Text = StringDecoder.Decode(-413579079)
        GetSeventeenthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetTwentyFirstTextBox().Location = New System.Drawing.Point(252, 210)
        GetTwentyFirstTextBox().Name = StringDecoder.Decode(-413570041)
        GetTwentyFirstTextBox().Size = New System.Drawing.Size(238, 20)
        GetTwentyFirstTextBox().TabIndex = 24
        GetTwentyFirstTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetTwentySecondTextBox().Location = New System.Drawing.Point(252, 210)
        GetTwentySecondTextBox().Name = StringDecoder.Decode(-413569993)
        GetTwentySecondTextBox().Size = New System.Drawing.Size(238, 20)
        GetTwentySecondTextBox().TabIndex = 24
        '
        GetThirdGroupBox().Controls.Add(GetTwentyThirdTextBox())
        GetThirdGroupBox().Controls.Add(GetTwentyFourthTextBox())
        GetThirdGroupBox().Controls.Add(GetTwentySecondLabel())
        GetThirdGroupBox().Controls.Add(GetTwentyThirdLabel())
        GetThirdGroupBox().Controls.Add(GetSecondLayoutPanel())
        GetThirdGroupBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirdGroupBox().Location = New System.Drawing.Point(0, 0)
        GetThirdGroupBox().Name = StringDecoder.Decode(-413570009)
        GetThirdGroupBox().Size = New System.Drawing.Size(499, 180)
        GetThirdGroupBox().TabIndex = 20
        GetThirdGroupBox().TabStop = False
        GetThirdGroupBox().Text = StringDecoder.Decode(-413576558)
        '
        GetTwentyThirdTextBox().Location = New System.Drawing.Point(252, 152)
        GetTwentyThirdTextBox().Name = StringDecoder.Decode(-413569961)
        GetTwentyThirdTextBox().Size = New System.Drawing.Size(238, 20)
        GetTwentyThirdTextBox().TabIndex = 4
        '
        GetTwentyFourthTextBox().Location = New System.Drawing.Point(252, 125)
        GetTwentyFourthTextBox().Name = StringDecoder.Decode(-413569977)
        GetTwentyFourthTextBox().Size = New System.Drawing.Size(238, 20)
        GetTwentyFourthTextBox().TabIndex = 3
        '
        GetTwentySecondLabel().AutoSize = True
        GetTwentySecondLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentySecondLabel().Location = New System.Drawing.Point(1, 155)
        GetTwentySecondLabel().Name = StringDecoder.Decode(-413569929)
        GetTwentySecondLabel().Size = New System.Drawing.Size(176, 13)
        GetTwentySecondLabel().TabIndex = 2
        GetTwentySecondLabel().Text = StringDecoder.Decode(-413576449)
        '
        GetTwentyThirdLabel().AutoSize = True
        GetTwentyThirdLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyThirdLabel().Location = New System.Drawing.Point(1, 128)
        GetTwentyThirdLabel().Name = StringDecoder.Decode(-413569947)
        GetTwentyThirdLabel().Size = New System.Drawing.Size(85, 13)
        GetTwentyThirdLabel().TabIndex = 1
        GetTwentyThirdLabel().Text = StringDecoder.Decode(-413569941)
        '
        GetSecondLayoutPanel().ColumnCount = 4
        GetSecondLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        GetSecondLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        GetSecondLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        GetSecondLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        GetSecondLayoutPanel().Controls.Add(GetTwentyFourthLabel(), 2, 3)
        GetSecondLayoutPanel().Controls.Add(GetTwentyFifthLabel(), 2, 2)
        GetSecondLayoutPanel().Controls.Add(GetTwentySixthLabel(), 2, 1)
        GetSecondLayoutPanel().Controls.Add(GetTwentySeventhLabel(), 0, 0)
        GetSecondLayoutPanel().Controls.Add(GetTwentyEighthLabel(), 0, 1)
        GetSecondLayoutPanel().Controls.Add(GetTwentyNinthLabel(), 0, 2)
        GetSecondLayoutPanel().Controls.Add(GetTwentyFifthTextBox(), 1, 0)
        GetSecondLayoutPanel().Controls.Add(GetTwentySixthTextBox(), 1, 1)
        GetSecondLayoutPanel().Controls.Add(GetTwentySeventhTextBox(), 1, 2)
        GetSecondLayoutPanel().Controls.Add(GetTwentyEighthTextBox(), 1, 3)
        GetSecondLayoutPanel().Controls.Add(GetThirtiethLabel(), 0, 3)
        GetSecondLayoutPanel().Controls.Add(GetTwentyNinthTextBox(), 3, 0)
        GetSecondLayoutPanel().Controls.Add(GetThirtiethTextBox(), 3, 1)
        GetSecondLayoutPanel().Controls.Add(GetThirtyFirstTextBox(), 3, 2)
        GetSecondLayoutPanel().Controls.Add(GetThirtySecondLabel(), 3, 3)
        GetSecondLayoutPanel().Controls.Add(GetThirtyThirdLabel(), 2, 0)
        GetSecondLayoutPanel().Location = New System.Drawing.Point(3, 16)
        GetSecondLayoutPanel().Name = StringDecoder.Decode(-413569152)
        GetSecondLayoutPanel().RowCount = 4
        GetSecondLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetSecondLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetSecondLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetSecondLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetSecondLayoutPanel().Size = New System.Drawing.Size(490, 102)
        GetSecondLayoutPanel().TabIndex = 0
        '
        GetTwentyFourthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwentyFourthLabel().AutoSize = True
        GetTwentyFourthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyFourthLabel().Location = New System.Drawing.Point(339, 75)
        GetTwentyFourthLabel().Name = StringDecoder.Decode(-413569096)
        GetTwentyFourthLabel().Size = New System.Drawing.Size(14, 27)
        GetTwentyFourthLabel().TabIndex = 15
        GetTwentyFourthLabel().Text = StringDecoder.Decode(-413579079)
        GetTwentyFourthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetTwentyFifthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwentyFifthLabel().AutoSize = True
        GetTwentyFifthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyFifthLabel().Location = New System.Drawing.Point(339, 50)
        GetTwentyFifthLabel().Name = StringDecoder.Decode(-413569106)
        GetTwentyFifthLabel().Size = New System.Drawing.Size(14, 25)
        GetTwentyFifthLabel().TabIndex = 14
        GetTwentyFifthLabel().Text = StringDecoder.Decode(-413579079)
        GetTwentyFifthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetTwentySixthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwentySixthLabel().AutoSize = True
        GetTwentySixthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentySixthLabel().Location = New System.Drawing.Point(339, 25)
        GetTwentySixthLabel().Name = StringDecoder.Decode(-413569060)
        GetTwentySixthLabel().Size = New System.Drawing.Size(14, 25)
        GetTwentySixthLabel().TabIndex = 13
        GetTwentySixthLabel().Text = StringDecoder.Decode(-413579079)
        GetTwentySixthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetTwentySeventhLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwentySeventhLabel().AutoSize = True
        GetTwentySeventhLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentySeventhLabel().Location = New System.Drawing.Point(3, 0)
        GetTwentySeventhLabel().Name = StringDecoder.Decode(-413569086)
        GetTwentySeventhLabel().Size = New System.Drawing.Size(244, 25)
        GetTwentySeventhLabel().TabIndex = 0
        GetTwentySeventhLabel().Text = StringDecoder.Decode(-413569609)
        GetTwentySeventhLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetTwentyEighthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwentyEighthLabel().AutoSize = True
        GetTwentyEighthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyEighthLabel().Location = New System.Drawing.Point(3, 25)
        GetTwentyEighthLabel().Name = StringDecoder.Decode(-413569040)
        GetTwentyEighthLabel().Size = New System.Drawing.Size(244, 25)
        GetTwentyEighthLabel().TabIndex = 1
        GetTwentyEighthLabel().Text = StringDecoder.Decode(-413569623)
        GetTwentyEighthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetTwentyNinthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetTwentyNinthLabel().AutoSize = True
        GetTwentyNinthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyNinthLabel().Location = New System.Drawing.Point(3, 50)
        GetTwentyNinthLabel().Name = StringDecoder.Decode(-413569050)
        GetTwentyNinthLabel().Size = New System.Drawing.Size(244, 25)
        GetTwentyNinthLabel().TabIndex = 2
        GetTwentyNinthLabel().Text = StringDecoder.Decode(-413569548)
        GetTwentyNinthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetTwentyFifthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyFifthTextBox().Location = New System.Drawing.Point(253, 3)
        GetTwentyFifthTextBox().Name = StringDecoder.Decode(-413569260)
        GetTwentyFifthTextBox().Size = New System.Drawing.Size(80, 20)
        GetTwentyFifthTextBox().TabIndex = 3
        '
        GetTwentySixthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentySixthTextBox().Location = New System.Drawing.Point(253, 28)
        GetTwentySixthTextBox().Name = StringDecoder.Decode(-413569276)
        GetTwentySixthTextBox().Size = New System.Drawing.Size(80, 20)
        GetTwentySixthTextBox().TabIndex = 4
        '
        GetTwentySeventhTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentySeventhTextBox().Location = New System.Drawing.Point(253, 53)
        GetTwentySeventhTextBox().Name = StringDecoder.Decode(-413569228)
        GetTwentySeventhTextBox().Size = New System.Drawing.Size(80, 20)
        GetTwentySeventhTextBox().TabIndex = 5
        '
        GetTwentyEighthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyEighthTextBox().Location = New System.Drawing.Point(253, 78)
        GetTwentyEighthTextBox().Name = StringDecoder.Decode(-413569244)
        GetTwentyEighthTextBox().Size = New System.Drawing.Size(80, 20)
        GetTwentyEighthTextBox().TabIndex = 6
        '
        GetThirtiethLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetThirtiethLabel().AutoSize = True
        GetThirtiethLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtiethLabel().Location = New System.Drawing.Point(3, 75)
        GetThirtiethLabel().Name = StringDecoder.Decode(-413569196)
        GetThirtiethLabel().Size = New System.Drawing.Size(244, 27)
        GetThirtiethLabel().TabIndex = 7
        GetThirtiethLabel().Text = StringDecoder.Decode(-413569680)
        GetThirtiethLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetTwentyNinthTextBox().BackColor = System.Drawing.Color.Khaki
        GetTwentyNinthTextBox().Enabled = False
        GetTwentyNinthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyNinthTextBox().Location = New System.Drawing.Point(359, 3)
        GetTwentyNinthTextBox().Name = StringDecoder.Decode(-413569190)
        GetTwentyNinthTextBox().Size = New System.Drawing.Size(128, 20)
        GetTwentyNinthTextBox().TabIndex = 8
        '
        GetThirtiethTextBox().BackColor = System.Drawing.Color.Khaki
        GetThirtiethTextBox().Enabled = False
        GetThirtiethTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtiethTextBox().Location = New System.Drawing.Point(359, 28)
        GetThirtiethTextBox().Name = StringDecoder.Decode(-413569206)
        GetThirtiethTextBox().Size = New System.Drawing.Size(128, 20)
        GetThirtiethTextBox().TabIndex = 9
        '
        GetThirtyFirstTextBox().BackColor = System.Drawing.Color.Khaki
        GetThirtyFirstTextBox().Enabled = False
        GetThirtyFirstTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyFirstTextBox().Location = New System.Drawing.Point(359, 53)
        GetThirtyFirstTextBox().Name = StringDecoder.Decode(-413569158)
        GetThirtyFirstTextBox().Size = New System.Drawing.Size(128, 20)
        GetThirtyFirstTextBox().TabIndex = 10
        '
        GetThirtySecondLabel().BackColor = System.Drawing.Color.Khaki
        GetThirtySecondLabel().Enabled = False
        GetThirtySecondLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtySecondLabel().Location = New System.Drawing.Point(359, 78)
        GetThirtySecondLabel().Name = StringDecoder.Decode(-413569174)
        GetThirtySecondLabel().Size = New System.Drawing.Size(128, 20)
        GetThirtySecondLabel().TabIndex = 11
        '
        GetThirtyThirdLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetThirtyThirdLabel().AutoSize = True
        GetThirtyThirdLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyThirdLabel().Location = New System.Drawing.Point(339, 0)
        GetThirtyThirdLabel().Name = StringDecoder.Decode(-413569382)
        GetThirtyThirdLabel().Size = New System.Drawing.Size(14, 25)
        GetThirtyThirdLabel().TabIndex = 12
        GetThirtyThirdLabel().Text = StringDecoder.Decode(-413579079)
        GetThirtyThirdLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetThirtySecondTextBox().Location = New System.Drawing.Point(252, -237)
        GetThirtySecondTextBox().Name = StringDecoder.Decode(-413569400)
        GetThirtySecondTextBox().ReadOnly = True
        GetThirtySecondTextBox().Size = New System.Drawing.Size(238, 20)
        GetThirtySecondTextBox().TabIndex = 7
        GetThirtySecondTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFourthGroupBox().Controls.Add(GetThirtyThirdTextBox())
        GetFourthGroupBox().Controls.Add(GetThirtyFourthTextBox())
        GetFourthGroupBox().Controls.Add(GetThirtyFourthLabel())
        GetFourthGroupBox().Controls.Add(GetThirtyFifthLabel())
        GetFourthGroupBox().Controls.Add(GetThirdLayoutPanel())
        GetFourthGroupBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFourthGroupBox().Location = New System.Drawing.Point(0, 0)
        GetFourthGroupBox().Name = StringDecoder.Decode(-413569352)
        GetFourthGroupBox().Size = New System.Drawing.Size(499, 180)
        GetFourthGroupBox().TabIndex = 20
        GetFourthGroupBox().TabStop = False
        GetFourthGroupBox().Text = StringDecoder.Decode(-413576558)
        '
        GetThirtyThirdTextBox().Location = New System.Drawing.Point(252, 152)
        GetThirtyThirdTextBox().Name = StringDecoder.Decode(-413569368)
        GetThirtyThirdTextBox().Size = New System.Drawing.Size(238, 20)
        GetThirtyThirdTextBox().TabIndex = 4
        '
        GetThirtyFourthTextBox().Location = New System.Drawing.Point(252, 125)
        GetThirtyFourthTextBox().Name = StringDecoder.Decode(-413569319)
        GetThirtyFourthTextBox().Size = New System.Drawing.Size(238, 20)
        GetThirtyFourthTextBox().TabIndex = 3
        '
        GetThirtyFourthLabel().AutoSize = True
        GetThirtyFourthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyFourthLabel().Location = New System.Drawing.Point(1, 155)
        GetThirtyFourthLabel().Name = StringDecoder.Decode(-413580912)
        GetThirtyFourthLabel().Size = New System.Drawing.Size(176, 13)
        GetThirtyFourthLabel().TabIndex = 2
        GetThirtyFourthLabel().Text = StringDecoder.Decode(-413576449)
        '
        GetThirtyFifthLabel().AutoSize = True
        GetThirtyFifthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyFifthLabel().Location = New System.Drawing.Point(1, 128)
        GetThirtyFifthLabel().Name = StringDecoder.Decode(-413569330)
        GetThirtyFifthLabel().Size = New System.Drawing.Size(85, 13)
        GetThirtyFifthLabel().TabIndex = 1
        GetThirtyFifthLabel().Text = StringDecoder.Decode(-413569941)
        '
        GetThirdLayoutPanel().ColumnCount = 4
        GetThirdLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        GetThirdLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        GetThirdLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        GetThirdLayoutPanel().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        GetThirdLayoutPanel().Controls.Add(GetThirtySixthLabel(), 2, 3)
        GetThirdLayoutPanel().Controls.Add(GetThirtyNinthLabel(), 2, 2)
        GetThirdLayoutPanel().Controls.Add(GetFortiethLabel(), 2, 1)
        GetThirdLayoutPanel().Controls.Add(GetFortyFirstLabel(), 0, 0)
        GetThirdLayoutPanel().Controls.Add(GetFortySecondLabel(), 0, 1)
        GetThirdLayoutPanel().Controls.Add(GetFortyThirdLabel(), 0, 2)
        GetThirdLayoutPanel().Controls.Add(GetThirtyFifthTextBox(), 1, 0)
        GetThirdLayoutPanel().Controls.Add(GetThirtySixthTextBox(), 1, 1)
        GetThirdLayoutPanel().Controls.Add(GetThirtySeventhTextBox(), 1, 2)
        GetThirdLayoutPanel().Controls.Add(GetThirtyEighthTextBox(), 1, 3)
        GetThirdLayoutPanel().Controls.Add(GetFortyFourthLabel(), 0, 3)
        GetThirdLayoutPanel().Controls.Add(GetThirtyNinthTextBox(), 3, 0)
        GetThirdLayoutPanel().Controls.Add(GetFortiethTextBox(), 3, 1)
        GetThirdLayoutPanel().Controls.Add(GetFortyFirstTextBox(), 3, 2)
        GetThirdLayoutPanel().Controls.Add(GetFortySecondTextBox(), 3, 3)
        GetThirdLayoutPanel().Controls.Add(GetFortyFifthLabel(), 2, 0)
        GetThirdLayoutPanel().Location = New System.Drawing.Point(3, 16)
        GetThirdLayoutPanel().Name = StringDecoder.Decode(-413578109)
        GetThirdLayoutPanel().RowCount = 4
        GetThirdLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetThirdLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetThirdLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetThirdLayoutPanel().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        GetThirdLayoutPanel().Size = New System.Drawing.Size(490, 102)
        GetThirdLayoutPanel().TabIndex = 0
        '
        GetThirtySixthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetThirtySixthLabel().AutoSize = True
        GetThirtySixthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtySixthLabel().Location = New System.Drawing.Point(339, 75)
        GetThirtySixthLabel().Name = StringDecoder.Decode(-413569284)
        GetThirtySixthLabel().Size = New System.Drawing.Size(14, 27)
        GetThirtySixthLabel().TabIndex = 15
        GetThirtySixthLabel().Text = StringDecoder.Decode(-413579079)
        GetThirtySixthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetThirtyNinthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetThirtyNinthLabel().AutoSize = True
        GetThirtyNinthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyNinthLabel().Location = New System.Drawing.Point(339, 50)
        GetThirtyNinthLabel().Name = StringDecoder.Decode(-413569310)
        GetThirtyNinthLabel().Size = New System.Drawing.Size(14, 25)
        GetThirtyNinthLabel().TabIndex = 14
        GetThirtyNinthLabel().Text = StringDecoder.Decode(-413579079)
        GetThirtyNinthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetFortiethLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFortiethLabel().AutoSize = True
        GetFortiethLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortiethLabel().Location = New System.Drawing.Point(339, 25)
        GetFortiethLabel().Name = StringDecoder.Decode(-413569520)
        GetFortiethLabel().Size = New System.Drawing.Size(14, 25)
        GetFortiethLabel().TabIndex = 13
        GetFortiethLabel().Text = StringDecoder.Decode(-413579079)
        GetFortiethLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetFortyFirstLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFortyFirstLabel().AutoSize = True
        GetFortyFirstLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortyFirstLabel().Location = New System.Drawing.Point(3, 0)
        GetFortyFirstLabel().Name = StringDecoder.Decode(-413569530)
        GetFortyFirstLabel().Size = New System.Drawing.Size(244, 25)
        GetFortyFirstLabel().TabIndex = 0
        GetFortyFirstLabel().Text = StringDecoder.Decode(-413569609)
        GetFortyFirstLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetFortySecondLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFortySecondLabel().AutoSize = True
        GetFortySecondLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortySecondLabel().Location = New System.Drawing.Point(3, 25)
        GetFortySecondLabel().Name = StringDecoder.Decode(-413569484)
        GetFortySecondLabel().Size = New System.Drawing.Size(244, 25)
        GetFortySecondLabel().TabIndex = 1
        GetFortySecondLabel().Text = StringDecoder.Decode(-413569623)
        GetFortySecondLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetFortyThirdLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFortyThirdLabel().AutoSize = True
        GetFortyThirdLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortyThirdLabel().Location = New System.Drawing.Point(3, 50)
        GetFortyThirdLabel().Name = StringDecoder.Decode(-413569478)
        GetFortyThirdLabel().Size = New System.Drawing.Size(244, 25)
        GetFortyThirdLabel().TabIndex = 2
        GetFortyThirdLabel().Text = StringDecoder.Decode(-413569548)
        GetFortyThirdLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetThirtyFifthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyFifthTextBox().Location = New System.Drawing.Point(253, 3)
        GetThirtyFifthTextBox().Name = StringDecoder.Decode(-413569496)
        GetThirtyFifthTextBox().Size = New System.Drawing.Size(80, 20)
        GetThirtyFifthTextBox().TabIndex = 3
        '
        GetThirtySixthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtySixthTextBox().Location = New System.Drawing.Point(253, 28)
        GetThirtySixthTextBox().Name = StringDecoder.Decode(-413569447)
        GetThirtySixthTextBox().Size = New System.Drawing.Size(80, 20)
        GetThirtySixthTextBox().TabIndex = 4
        '
        GetThirtySeventhTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtySeventhTextBox().Location = New System.Drawing.Point(253, 53)
        GetThirtySeventhTextBox().Name = StringDecoder.Decode(-413569463)
        GetThirtySeventhTextBox().Size = New System.Drawing.Size(80, 20)
        GetThirtySeventhTextBox().TabIndex = 5
        '
        GetThirtyEighthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyEighthTextBox().Location = New System.Drawing.Point(253, 78)
        GetThirtyEighthTextBox().Name = StringDecoder.Decode(-413569415)
        GetThirtyEighthTextBox().Size = New System.Drawing.Size(80, 20)
        GetThirtyEighthTextBox().TabIndex = 6
        '
        GetFortyFourthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFortyFourthLabel().AutoSize = True
        GetFortyFourthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortyFourthLabel().Location = New System.Drawing.Point(3, 75)
        GetFortyFourthLabel().Name = StringDecoder.Decode(-413569431)
        GetFortyFourthLabel().Size = New System.Drawing.Size(244, 27)
        GetFortyFourthLabel().TabIndex = 7
        GetFortyFourthLabel().Text = StringDecoder.Decode(-413569680)
        GetFortyFourthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        GetThirtyNinthTextBox().BackColor = System.Drawing.Color.Khaki
        GetThirtyNinthTextBox().Enabled = False
        GetThirtyNinthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetThirtyNinthTextBox().Location = New System.Drawing.Point(359, 3)
        GetThirtyNinthTextBox().Name = StringDecoder.Decode(-413570657)
        GetThirtyNinthTextBox().Size = New System.Drawing.Size(128, 20)
        GetThirtyNinthTextBox().TabIndex = 8
        '
        GetFortiethTextBox().BackColor = System.Drawing.Color.Khaki
        GetFortiethTextBox().Enabled = False
        GetFortiethTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortiethTextBox().Location = New System.Drawing.Point(359, 28)
        GetFortiethTextBox().Name = StringDecoder.Decode(-413570673)
        GetFortiethTextBox().Size = New System.Drawing.Size(128, 20)
        GetFortiethTextBox().TabIndex = 9
        '
        GetFortyFirstTextBox().BackColor = System.Drawing.Color.Khaki
        GetFortyFirstTextBox().Enabled = False
        GetFortyFirstTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortyFirstTextBox().Location = New System.Drawing.Point(359, 53)
        GetFortyFirstTextBox().Name = StringDecoder.Decode(-413570625)
        GetFortyFirstTextBox().Size = New System.Drawing.Size(128, 20)
        GetFortyFirstTextBox().TabIndex = 10
        '
        GetFortySecondTextBox().BackColor = System.Drawing.Color.Khaki
        GetFortySecondTextBox().Enabled = False
        GetFortySecondTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortySecondTextBox().Location = New System.Drawing.Point(359, 78)
        GetFortySecondTextBox().Name = StringDecoder.Decode(-413570641)
        GetFortySecondTextBox().Size = New System.Drawing.Size(128, 20)
        GetFortySecondTextBox().TabIndex = 11
        '
        GetFortyFifthLabel().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GetFortyFifthLabel().AutoSize = True
        GetFortyFifthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetFortyFifthLabel().Location = New System.Drawing.Point(339, 0)
        GetFortyFifthLabel().Name = StringDecoder.Decode(-413570593)
        GetFortyFifthLabel().Size = New System.Drawing.Size(14, 25)
        GetFortyFifthLabel().TabIndex = 12
        GetFortyFifthLabel().Text = StringDecoder.Decode(-413579079)
        GetFortyFifthLabel().TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        GetFortyThirdTextBox().Location = New System.Drawing.Point(252, 184)
        GetFortyThirdTextBox().Name = StringDecoder.Decode(-413570611)
        GetFortyThirdTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortyThirdTextBox().TabIndex = 22
        GetFortyThirdTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFortyFourthTextBox().Location = New System.Drawing.Point(252, -237)
        GetFortyFourthTextBox().Name = StringDecoder.Decode(-413580434)
        GetFortyFourthTextBox().ReadOnly = True
        GetFortyFourthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortyFourthTextBox().TabIndex = 7
        '
        GetFortyFifthTextBox().Location = New System.Drawing.Point(252, -211)
        GetFortyFifthTextBox().Name = StringDecoder.Decode(-413570563)
        GetFortyFifthTextBox().ReadOnly = True
        GetFortyFifthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortyFifthTextBox().TabIndex = 8
        GetFortyFifthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFortySixthTextBox().Location = New System.Drawing.Point(252, 184)
        GetFortySixthTextBox().Name = StringDecoder.Decode(-413570579)
        GetFortySixthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortySixthTextBox().TabIndex = 22
        '
        GetFortySeventhTextBox().Location = New System.Drawing.Point(252, -111)
        GetFortySeventhTextBox().Name = StringDecoder.Decode(-413570787)
        GetFortySeventhTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortySeventhTextBox().TabIndex = 13
        GetFortySeventhTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFortyEighthTextBox().Location = New System.Drawing.Point(252, -211)
        GetFortyEighthTextBox().Name = StringDecoder.Decode(-413578144)
        GetFortyEighthTextBox().ReadOnly = True
        GetFortyEighthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortyEighthTextBox().TabIndex = 8
        '
        GetFortyNinthTextBox().Location = New System.Drawing.Point(252, -84)
        GetFortyNinthTextBox().Name = StringDecoder.Decode(-413570803)
        GetFortyNinthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFortyNinthTextBox().TabIndex = 15
        GetFortyNinthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFiftiethTextBox().Location = New System.Drawing.Point(252, -111)
        GetFiftiethTextBox().Name = StringDecoder.Decode(-413577320)
        GetFiftiethTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftiethTextBox().TabIndex = 13
        '
        GetFiftyFirstTextBox().Location = New System.Drawing.Point(252, -26)
        GetFiftyFirstTextBox().Name = StringDecoder.Decode(-413570755)
        GetFiftyFirstTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftyFirstTextBox().TabIndex = 19
        GetFiftyFirstTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFiftySecondTextBox().Location = New System.Drawing.Point(252, -84)
        GetFiftySecondTextBox().Name = StringDecoder.Decode(-413577295)
        GetFiftySecondTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftySecondTextBox().TabIndex = 15
        '
        GetFiftyThirdTextBox().Location = New System.Drawing.Point(252, -53)
        GetFiftyThirdTextBox().Name = StringDecoder.Decode(-413570771)
        GetFiftyThirdTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftyThirdTextBox().TabIndex = 18
        GetFiftyThirdTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFiftyFourthTextBox().Location = New System.Drawing.Point(252, -26)
        GetFiftyFourthTextBox().Name = StringDecoder.Decode(-413570723)
        GetFiftyFourthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftyFourthTextBox().TabIndex = 19
        '
        GetFiftyFifthTextBox().Location = New System.Drawing.Point(252, -53)
        GetFiftyFifthTextBox().Name = StringDecoder.Decode(-413570750)
        GetFiftyFifthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftyFifthTextBox().TabIndex = 18
        '
        GetEighteenthLabel().AutoSize = True
        GetEighteenthLabel().Location = New System.Drawing.Point(20, 206)
        GetEighteenthLabel().Name = StringDecoder.Decode(-413570701)
        GetEighteenthLabel().Size = New System.Drawing.Size(226, 13)
        GetEighteenthLabel().TabIndex = 21
        GetEighteenthLabel().Text = StringDecoder.Decode(-413577150)
        '
        GetSixteenthTextBox().Location = New System.Drawing.Point(271, 203)
        GetSixteenthTextBox().Name = StringDecoder.Decode(-413570719)
        GetSixteenthTextBox().ReadOnly = True
        GetSixteenthTextBox().Size = New System.Drawing.Size(238, 20)
        GetSixteenthTextBox().TabIndex = 22
        GetSixteenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetNineteenthLabel().AutoSize = True
        GetNineteenthLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNineteenthLabel().Location = New System.Drawing.Point(19, 500)
        GetNineteenthLabel().Name = StringDecoder.Decode(-413570939)
        GetNineteenthLabel().Size = New System.Drawing.Size(170, 13)
        GetNineteenthLabel().TabIndex = 23
        GetNineteenthLabel().Text = StringDecoder.Decode(-413570933)
        '
        GetSeventeenthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetSeventeenthTextBox().Location = New System.Drawing.Point(271, 497)
        GetSeventeenthTextBox().Name = StringDecoder.Decode(-413570857)
        GetSeventeenthTextBox().Size = New System.Drawing.Size(238, 20)
        GetSeventeenthTextBox().TabIndex = 24
        GetSeventeenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetEighteenthTextBox().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetEighteenthTextBox().Location = New System.Drawing.Point(271, 523)
        GetEighteenthTextBox().Name = StringDecoder.Decode(-413570866)
        GetEighteenthTextBox().Size = New System.Drawing.Size(238, 20)
        GetEighteenthTextBox().TabIndex = 25
        GetEighteenthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        GetEighteenthTextBox().Visible = False
        '
        GetTwentiethLabel().AutoSize = True
        GetTwentiethLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentiethLabel().Location = New System.Drawing.Point(20, 526)
        GetTwentiethLabel().Name = StringDecoder.Decode(-413570838)
        GetTwentiethLabel().Size = New System.Drawing.Size(239, 13)
        GetTwentiethLabel().TabIndex = 26
        GetTwentiethLabel().Text = StringDecoder.Decode(-413571048)
        GetTwentiethLabel().Visible = False
        '
        GetTwentyFirstLabel().AutoSize = True
        GetTwentyFirstLabel().Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTwentyFirstLabel().Location = New System.Drawing.Point(182, 235)
        GetTwentyFirstLabel().Name = StringDecoder.Decode(-413571032)
        GetTwentyFirstLabel().Size = New System.Drawing.Size(45, 13)
        GetTwentyFirstLabel().TabIndex = 27
        GetTwentyFirstLabel().Text = StringDecoder.Decode(-413580912)
        '
        GetSubmitButton().Location = New System.Drawing.Point(167, 550)
        GetSubmitButton().Name = StringDecoder.Decode(-413575636)
        GetSubmitButton().Size = New System.Drawing.Size(110, 23)
        GetSubmitButton().TabIndex = 28
        GetSubmitButton().Text = StringDecoder.Decode(-413575592)
        GetSubmitButton().UseVisualStyleBackColor = True
        GetSubmitButton().Visible = False
        '
        GetCancelButton().Location = New System.Drawing.Point(399, 549)
        GetCancelButton().Name = StringDecoder.Decode(-413575601)
        GetCancelButton().Size = New System.Drawing.Size(110, 23)
        GetCancelButton().TabIndex = 29
        GetCancelButton().Text = StringDecoder.Decode(-413580886)
        GetCancelButton().UseVisualStyleBackColor = True
        '
        GetThirdButton().Location = New System.Drawing.Point(283, 549)
        GetThirdButton().Name = StringDecoder.Decode(-413570978)
        GetThirdButton().Size = New System.Drawing.Size(110, 23)
        GetThirdButton().TabIndex = 30
        GetThirdButton().Text = StringDecoder.Decode(-413574327)
        GetThirdButton().UseVisualStyleBackColor = True
        '
        GetFiftySixthTextBox().Location = New System.Drawing.Point(271, 72)
        GetFiftySixthTextBox().Name = StringDecoder.Decode(-413570959)
        GetFiftySixthTextBox().ReadOnly = True
        GetFiftySixthTextBox().Size = New System.Drawing.Size(238, 20)
        GetFiftySixthTextBox().TabIndex = 7
        GetFiftySixthTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        GetFortySixthLabel().AutoSize = True
        GetFortySixthLabel().Location = New System.Drawing.Point(20, 261)
        GetFortySixthLabel().Name = StringDecoder.Decode(-413579707)
        GetFortySixthLabel().Size = New System.Drawing.Size(176, 13)
        GetFortySixthLabel().TabIndex = 21
        GetFortySixthLabel().Text = StringDecoder.Decode(-413570966)
        '
        CommentTextBox().Location = New System.Drawing.Point(271, 258)
        CommentTextBox().Name = StringDecoder.Decode(-413570119)
        CommentTextBox().ReadOnly = True
        CommentTextBox().Size = New System.Drawing.Size(238, 20)
        CommentTextBox().TabIndex = 19
        CommentTextBox().TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 587)
        Me.Controls.Add(GetThirdButton())
        Me.Controls.Add(GetCancelButton())
        Me.Controls.Add(GetSubmitButton())
        Me.Controls.Add(GetTwentyFirstLabel())
        Me.Controls.Add(GetTwentiethLabel())
        Me.Controls.Add(GetEighteenthTextBox())
        Me.Controls.Add(GetSeventeenthTextBox())
        Me.Controls.Add(GetNineteenthLabel())
        Me.Controls.Add(GetSixteenthTextBox())
        Me.Controls.Add(GetFortySixthLabel())
        Me.Controls.Add(GetEighteenthLabel())
        Me.Controls.Add(GetSecondGroupBox())
        Me.Controls.Add(CommentTextBox())
        Me.Controls.Add(GetFifthTextBox())
        Me.Controls.Add(GetFourthTextBox())
        Me.Controls.Add(GetSeventhLabel())
        Me.Controls.Add(GetSixthLabel())
        Me.Controls.Add(GetThirdTextBox())
        Me.Controls.Add(GetThirtyEighthLabel())
        Me.Controls.Add(GetGroupBox())
        Me.Controls.Add(GetDateTimePicker())
        Me.Controls.Add(GetSecondTextBox())
        Me.Controls.Add(GetFiftySixthTextBox())
        Me.Controls.Add(GetFirstTextBox())
        Me.Controls.Add(GetFourthLabel())
        Me.Controls.Add(GetThirdLabel())
        Me.Controls.Add(GetSecondLabel())
        Me.Controls.Add(GetFirstLabel())
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-413578270)), System.Drawing.Icon)
        Me.Name = StringDecoder.Decode(-413570086)
        Me.Text = StringDecoder.Decode(-413570075)
        GetGroupBox().ResumeLayout(False)
        GetGroupBox().PerformLayout()
        GetSecondGroupBox().ResumeLayout(False)
        GetSecondGroupBox().PerformLayout()
        GetFirstLayoutPanel().ResumeLayout(False)
        GetFirstLayoutPanel().PerformLayout()
        GetThirdGroupBox().ResumeLayout(False)
        GetThirdGroupBox().PerformLayout()
        GetSecondLayoutPanel().ResumeLayout(False)
        GetSecondLayoutPanel().PerformLayout()
        GetFourthGroupBox().ResumeLayout(False)
        GetFourthGroupBox().PerformLayout()
        GetThirdLayoutPanel().ResumeLayout(False)
        GetThirdLayoutPanel().PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
