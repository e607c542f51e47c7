''' <summary>
''' The accessors through which InitializeComponent and the pieces reach the dialog's controls:
''' each SetX stores the control the designer creates, each GetX returns it. SetNameTextBox
''' creates the control read back as GetFifthTextBox. The other names the pieces use for the
''' same controls follow at the end.
''' </summary>
Partial Public NotInheritable Class DataEntryForm2

    ''' <summary>
    ''' Each setter is Private, so only code inside this class can replace a control. It stores the
    ''' reference it is given without checking it, so passing Nothing empties the slot and the
    ''' matching getter then returns Nothing.
    ''' </summary>
    Private Sub SetFirstLabel(ByVal control As System.Windows.Forms.Label)
        FirstLabel = control
    End Sub

    ''' <summary>
    ''' Each getter is Friend, so code anywhere in the assembly can reach the control. It returns
    ''' whatever the setter last stored, which is Nothing until the setter has run.
    ''' </summary>
    Friend Function GetFirstLabel() As System.Windows.Forms.Label
        Return FirstLabel
    End Function

    Private Sub SetSecondLabel(ByVal control As System.Windows.Forms.Label)
        SecondLabel = control
    End Sub

    Friend Function GetSecondLabel() As System.Windows.Forms.Label
        Return SecondLabel
    End Function

    Private Sub SetThirdLabel(ByVal control As System.Windows.Forms.Label)
        ThirdLabel = control
    End Sub

    Friend Function GetThirdLabel() As System.Windows.Forms.Label
        Return ThirdLabel
    End Function

    Private Sub SetFourthLabel(ByVal control As System.Windows.Forms.Label)
        FourthLabel = control
    End Sub

    Friend Function GetFourthLabel() As System.Windows.Forms.Label
        Return FourthLabel
    End Function

    Private Sub SetFirstTextBox(ByVal control As System.Windows.Forms.TextBox)
        FirstTextBox = control
    End Sub

    Friend Function GetFirstTextBox() As System.Windows.Forms.TextBox
        Return FirstTextBox
    End Function

    Private Sub SetSecondTextBox(ByVal control As System.Windows.Forms.TextBox)
        SecondTextBox = control
    End Sub

    Friend Function GetSecondTextBox() As System.Windows.Forms.TextBox
        Return SecondTextBox
    End Function

    ''' <summary>
    ''' The parameter type is written in full, so inside this class the bare name DateTimePicker
    ''' means the member being assigned, not the Windows Forms type.
    ''' </summary>
    Private Sub SetDateTimePicker(ByVal control As System.Windows.Forms.DateTimePicker)
        DateTimePicker = control
    End Sub

    ''' <summary>
    ''' GetDescriptionTextBox at the end of the class returns this same picker, so the SAL date has
    ''' two accessors that must stay on the same control.
    ''' </summary>
    Friend Function GetDateTimePicker() As System.Windows.Forms.DateTimePicker
        Return DateTimePicker
    End Function

    Private Sub SetGroupBox(ByVal control As System.Windows.Forms.GroupBox)
        GroupBox = control
    End Sub

    Friend Function GetGroupBox() As System.Windows.Forms.GroupBox
        Return GroupBox
    End Function

    Private Sub SetThirtySeventhLabel(ByVal control As System.Windows.Forms.Label)
        ThirtySeventhLabel = control
    End Sub

    ''' <summary>
    ''' GetQuoteListBox returns this same label under the estimate's price-list name.
    ''' </summary>
    Friend Function GetThirtySeventhLabel() As System.Windows.Forms.Label
        Return ThirtySeventhLabel
    End Function

    Private Sub SetFifthLabel(ByVal control As System.Windows.Forms.Label)
        FifthLabel = control
    End Sub

    ''' <summary>
    ''' GetContractListBox returns this same label, which holds the contract's price list.
    ''' FifthLabel and FifthTextBox are separate controls; do not confuse the two pairs.
    ''' </summary>
    Friend Function GetFifthLabel() As System.Windows.Forms.Label
        Return FifthLabel
    End Function

    Private Sub SetThirtyEighthLabel(ByVal control As System.Windows.Forms.Label)
        ThirtyEighthLabel = control
    End Sub

    ''' <summary>
    ''' GetNameTextBox returns this same label. Changing either accessor without the other would
    ''' split the SAL number shown next to the title from the one read elsewhere.
    ''' </summary>
    Friend Function GetThirtyEighthLabel() As System.Windows.Forms.Label
        Return ThirtyEighthLabel
    End Function

    Private Sub SetThirdTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirdTextBox = control
    End Sub

    Friend Function GetThirdTextBox() As System.Windows.Forms.TextBox
        Return ThirdTextBox
    End Function

    Private Sub SetSixthLabel(ByVal control As System.Windows.Forms.Label)
        SixthLabel = control
    End Sub

    Friend Function GetSixthLabel() As System.Windows.Forms.Label
        Return SixthLabel
    End Function

    Private Sub SetSeventhLabel(ByVal control As System.Windows.Forms.Label)
        SeventhLabel = control
    End Sub

    Friend Function GetSeventhLabel() As System.Windows.Forms.Label
        Return SeventhLabel
    End Function

    Private Sub SetFourthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FourthTextBox = control
    End Sub

    Friend Function GetFourthTextBox() As System.Windows.Forms.TextBox
        Return FourthTextBox
    End Function

    ''' <summary>
    ''' No SetFifthTextBox exists among these accessors, so any new assignment to the box read by
    ''' GetFifthTextBox has to go through this setter.
    ''' </summary>
    Private Sub SetNameTextBox(ByVal control As System.Windows.Forms.TextBox)
        FifthTextBox = control
    End Sub

    ''' <summary>
    ''' This returns the control stored by SetNameTextBox.
    ''' </summary>
    Friend Function GetFifthTextBox() As System.Windows.Forms.TextBox
        Return FifthTextBox
    End Function

    Private Sub SetSecondGroupBox(ByVal control As System.Windows.Forms.GroupBox)
        SecondGroupBox = control
    End Sub

    Friend Function GetSecondGroupBox() As System.Windows.Forms.GroupBox
        Return SecondGroupBox
    End Function

    Private Sub SetSixthTextBox(ByVal control As System.Windows.Forms.TextBox)
        SixthTextBox = control
    End Sub

    Friend Function GetSixthTextBox() As System.Windows.Forms.TextBox
        Return SixthTextBox
    End Function

    Private Sub SetSeventhTextBox(ByVal control As System.Windows.Forms.TextBox)
        SeventhTextBox = control
    End Sub

    Friend Function GetSeventhTextBox() As System.Windows.Forms.TextBox
        Return SeventhTextBox
    End Function

    Private Sub SetEighthLabel(ByVal control As System.Windows.Forms.Label)
        EighthLabel = control
    End Sub

    Friend Function GetEighthLabel() As System.Windows.Forms.Label
        Return EighthLabel
    End Function

    Private Sub SetNinthLabel(ByVal control As System.Windows.Forms.Label)
        NinthLabel = control
    End Sub

    Friend Function GetNinthLabel() As System.Windows.Forms.Label
        Return NinthLabel
    End Function

    Private Sub SetNineteenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        NineteenthTextBox = control
    End Sub

    ''' <summary>
    ''' The numbering of labels and text boxes runs separately. NineteenthTextBox and
    ''' NineteenthLabel are different controls, so match the type as well as the ordinal when
    ''' choosing an accessor.
    ''' </summary>
    Friend Function GetNineteenthTextBox() As System.Windows.Forms.TextBox
        Return NineteenthTextBox
    End Function

    Private Sub SetTwentiethTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentiethTextBox = control
    End Sub

    Friend Function GetTwentiethTextBox() As System.Windows.Forms.TextBox
        Return TwentiethTextBox
    End Function

    Private Sub SetFirstLayoutPanel(ByVal control As System.Windows.Forms.TableLayoutPanel)
        FirstLayoutPanel = control
    End Sub

    Friend Function GetFirstLayoutPanel() As System.Windows.Forms.TableLayoutPanel
        Return FirstLayoutPanel
    End Function

    Private Sub SetTenthLabel(ByVal control As System.Windows.Forms.Label)
        TenthLabel = control
    End Sub

    Friend Function GetTenthLabel() As System.Windows.Forms.Label
        Return TenthLabel
    End Function

    Private Sub SetEleventhLabel(ByVal control As System.Windows.Forms.Label)
        EleventhLabel = control
    End Sub

    ''' <summary>
    ''' The existing comment on GetVatTextBox pairs this label's ordinal twin, EleventhTextBox, with
    ''' FifteenthTextBox as the fourth rate line. This accessor returns the label, not that rate
    ''' box.
    ''' </summary>
    Friend Function GetEleventhLabel() As System.Windows.Forms.Label
        Return EleventhLabel
    End Function

    Private Sub SetTwelfthLabel(ByVal control As System.Windows.Forms.Label)
        TwelfthLabel = control
    End Sub

    Friend Function GetTwelfthLabel() As System.Windows.Forms.Label
        Return TwelfthLabel
    End Function

    Private Sub SetThirteenthLabel(ByVal control As System.Windows.Forms.Label)
        ThirteenthLabel = control
    End Sub

    Friend Function GetThirteenthLabel() As System.Windows.Forms.Label
        Return ThirteenthLabel
    End Function

    Private Sub SetFourteenthLabel(ByVal control As System.Windows.Forms.Label)
        FourteenthLabel = control
    End Sub

    Friend Function GetFourteenthLabel() As System.Windows.Forms.Label
        Return FourteenthLabel
    End Function

    Private Sub SetFifteenthLabel(ByVal control As System.Windows.Forms.Label)
        FifteenthLabel = control
    End Sub

    Friend Function GetFifteenthLabel() As System.Windows.Forms.Label
        Return FifteenthLabel
    End Function

    Private Sub SetEighthTextBox(ByVal control As System.Windows.Forms.TextBox)
        EighthTextBox = control
    End Sub

    Friend Function GetEighthTextBox() As System.Windows.Forms.TextBox
        Return EighthTextBox
    End Function

    Private Sub SetNinthTextBox(ByVal control As System.Windows.Forms.TextBox)
        NinthTextBox = control
    End Sub

    Friend Function GetNinthTextBox() As System.Windows.Forms.TextBox
        Return NinthTextBox
    End Function

    Private Sub SetTenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TenthTextBox = control
    End Sub

    ''' <summary>
    ''' In the same way, TenthTextBox and TenthLabel are separate controls.
    ''' </summary>
    Friend Function GetTenthTextBox() As System.Windows.Forms.TextBox
        Return TenthTextBox
    End Function

    Private Sub SetEleventhTextBox(ByVal control As System.Windows.Forms.TextBox)
        EleventhTextBox = control
    End Sub

    ''' <summary>
    ''' EleventhTextBox holds the rate of the fourth rate line, and GetVatTextBox and
    ''' GetFifteenthTextBox give its amount. Code that recomputes that line reads this box together
    ''' with that one.
    ''' </summary>
    Friend Function GetEleventhTextBox() As System.Windows.Forms.TextBox
        Return EleventhTextBox
    End Function

    Private Sub SetSixteenthLabel(ByVal control As System.Windows.Forms.Label)
        SixteenthLabel = control
    End Sub

    Friend Function GetSixteenthLabel() As System.Windows.Forms.Label
        Return SixteenthLabel
    End Function

    Private Sub SetTwelfthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwelfthTextBox = control
    End Sub

    Friend Function GetTwelfthTextBox() As System.Windows.Forms.TextBox
        Return TwelfthTextBox
    End Function

    Private Sub SetThirteenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirteenthTextBox = control
    End Sub

    Friend Function GetThirteenthTextBox() As System.Windows.Forms.TextBox
        Return ThirteenthTextBox
    End Function

    Private Sub SetFourteenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FourteenthTextBox = control
    End Sub

    Friend Function GetFourteenthTextBox() As System.Windows.Forms.TextBox
        Return FourteenthTextBox
    End Function

    Private Sub SetFifteenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FifteenthTextBox = control
    End Sub

    ''' <summary>
    ''' GetVatTextBox and GetExtraChargeBox also return this box, the amount of the fourth rate
    ''' line. All three names share one control, so a value written through one is seen through the
    ''' others.
    ''' </summary>
    Friend Function GetFifteenthTextBox() As System.Windows.Forms.TextBox
        Return FifteenthTextBox
    End Function

    Private Sub SetSeventeenthLabel(ByVal control As System.Windows.Forms.Label)
        SeventeenthLabel = control
    End Sub

    Friend Function GetSeventeenthLabel() As System.Windows.Forms.Label
        Return SeventeenthLabel
    End Function

    Private Sub SetTwentyFirstTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentyFirstTextBox = control
    End Sub

    Friend Function GetTwentyFirstTextBox() As System.Windows.Forms.TextBox
        Return TwentyFirstTextBox
    End Function

    Private Sub SetTwentySecondTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentySecondTextBox = control
    End Sub

    Friend Function GetTwentySecondTextBox() As System.Windows.Forms.TextBox
        Return TwentySecondTextBox
    End Function

    Private Sub SetThirdGroupBox(ByVal control As System.Windows.Forms.GroupBox)
        ThirdGroupBox = control
    End Sub

    Friend Function GetThirdGroupBox() As System.Windows.Forms.GroupBox
        Return ThirdGroupBox
    End Function

    Private Sub SetTwentyThirdTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentyThirdTextBox = control
    End Sub

    Friend Function GetTwentyThirdTextBox() As System.Windows.Forms.TextBox
        Return TwentyThirdTextBox
    End Function

    Private Sub SetTwentyFourthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentyFourthTextBox = control
    End Sub

    Friend Function GetTwentyFourthTextBox() As System.Windows.Forms.TextBox
        Return TwentyFourthTextBox
    End Function

    Private Sub SetTwentySecondLabel(ByVal control As System.Windows.Forms.Label)
        TwentySecondLabel = control
    End Sub

    Friend Function GetTwentySecondLabel() As System.Windows.Forms.Label
        Return TwentySecondLabel
    End Function

    Private Sub SetTwentyThirdLabel(ByVal control As System.Windows.Forms.Label)
        TwentyThirdLabel = control
    End Sub

    Friend Function GetTwentyThirdLabel() As System.Windows.Forms.Label
        Return TwentyThirdLabel
    End Function

    Private Sub SetSecondLayoutPanel(ByVal control As System.Windows.Forms.TableLayoutPanel)
        SecondLayoutPanel = control
    End Sub

    Friend Function GetSecondLayoutPanel() As System.Windows.Forms.TableLayoutPanel
        Return SecondLayoutPanel
    End Function

    Private Sub SetTwentyFourthLabel(ByVal control As System.Windows.Forms.Label)
        TwentyFourthLabel = control
    End Sub

    Friend Function GetTwentyFourthLabel() As System.Windows.Forms.Label
        Return TwentyFourthLabel
    End Function

    Private Sub SetTwentyFifthLabel(ByVal control As System.Windows.Forms.Label)
        TwentyFifthLabel = control
    End Sub

    Friend Function GetTwentyFifthLabel() As System.Windows.Forms.Label
        Return TwentyFifthLabel
    End Function

    Private Sub SetTwentySixthLabel(ByVal control As System.Windows.Forms.Label)
        TwentySixthLabel = control
    End Sub

    Friend Function GetTwentySixthLabel() As System.Windows.Forms.Label
        Return TwentySixthLabel
    End Function

    Private Sub SetTwentySeventhLabel(ByVal control As System.Windows.Forms.Label)
        TwentySeventhLabel = control
    End Sub

    Friend Function GetTwentySeventhLabel() As System.Windows.Forms.Label
        Return TwentySeventhLabel
    End Function

    Private Sub SetTwentyEighthLabel(ByVal control As System.Windows.Forms.Label)
        TwentyEighthLabel = control
    End Sub

    Friend Function GetTwentyEighthLabel() As System.Windows.Forms.Label
        Return TwentyEighthLabel
    End Function

    Private Sub SetTwentyNinthLabel(ByVal control As System.Windows.Forms.Label)
        TwentyNinthLabel = control
    End Sub

    Friend Function GetTwentyNinthLabel() As System.Windows.Forms.Label
        Return TwentyNinthLabel
    End Function

    Private Sub SetTwentyFifthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentyFifthTextBox = control
    End Sub

    Friend Function GetTwentyFifthTextBox() As System.Windows.Forms.TextBox
        Return TwentyFifthTextBox
    End Function

    Private Sub SetTwentySixthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentySixthTextBox = control
    End Sub

    Friend Function GetTwentySixthTextBox() As System.Windows.Forms.TextBox
        Return TwentySixthTextBox
    End Function

    Private Sub SetTwentySeventhTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentySeventhTextBox = control
    End Sub

    Friend Function GetTwentySeventhTextBox() As System.Windows.Forms.TextBox
        Return TwentySeventhTextBox
    End Function

    Private Sub SetTwentyEighthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentyEighthTextBox = control
    End Sub

    Friend Function GetTwentyEighthTextBox() As System.Windows.Forms.TextBox
        Return TwentyEighthTextBox
    End Function

    Private Sub SetThirtiethLabel(ByVal control As System.Windows.Forms.Label)
        ThirtiethLabel = control
    End Sub

    Friend Function GetThirtiethLabel() As System.Windows.Forms.Label
        Return ThirtiethLabel
    End Function

    Private Sub SetTwentyNinthTextBox(ByVal control As System.Windows.Forms.TextBox)
        TwentyNinthTextBox = control
    End Sub

    Friend Function GetTwentyNinthTextBox() As System.Windows.Forms.TextBox
        Return TwentyNinthTextBox
    End Function

    Private Sub SetThirtiethTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtiethTextBox = control
    End Sub

    Friend Function GetThirtiethTextBox() As System.Windows.Forms.TextBox
        Return ThirtiethTextBox
    End Function

    Private Sub SetThirtyFirstTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtyFirstTextBox = control
    End Sub

    Friend Function GetThirtyFirstTextBox() As System.Windows.Forms.TextBox
        Return ThirtyFirstTextBox
    End Function

    ''' <summary>
    ''' Although its name says Label, this pair takes and returns a TextBox. Callers get TextBox
    ''' members such as ReadOnly and must not cast the result to Label.
    ''' </summary>
    Private Sub SetThirtySecondLabel(ByVal control As System.Windows.Forms.TextBox)
        ThirtySecondLabel = control
    End Sub

    ''' <summary>
    ''' ThirtySecondLabel and ThirtySecondTextBox are two separate TextBox controls, so a caller has
    ''' to pick by name and cannot tell them apart by type.
    ''' </summary>
    Friend Function GetThirtySecondLabel() As System.Windows.Forms.TextBox
        Return ThirtySecondLabel
    End Function

    Private Sub SetThirtyThirdLabel(ByVal control As System.Windows.Forms.Label)
        ThirtyThirdLabel = control
    End Sub

    Friend Function GetThirtyThirdLabel() As System.Windows.Forms.Label
        Return ThirtyThirdLabel
    End Function

    Private Sub SetThirtySecondTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtySecondTextBox = control
    End Sub

    Friend Function GetThirtySecondTextBox() As System.Windows.Forms.TextBox
        Return ThirtySecondTextBox
    End Function

    Private Sub SetFourthGroupBox(ByVal control As System.Windows.Forms.GroupBox)
        FourthGroupBox = control
    End Sub

    Friend Function GetFourthGroupBox() As System.Windows.Forms.GroupBox
        Return FourthGroupBox
    End Function

    Private Sub SetThirtyThirdTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtyThirdTextBox = control
    End Sub

    Friend Function GetThirtyThirdTextBox() As System.Windows.Forms.TextBox
        Return ThirtyThirdTextBox
    End Function

    Private Sub SetThirtyFourthTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtyFourthTextBox = control
    End Sub

    Friend Function GetThirtyFourthTextBox() As System.Windows.Forms.TextBox
        Return ThirtyFourthTextBox
    End Function

    Private Sub SetThirtyFourthLabel(ByVal control As System.Windows.Forms.Label)
        ThirtyFourthLabel = control
    End Sub

    Friend Function GetThirtyFourthLabel() As System.Windows.Forms.Label
        Return ThirtyFourthLabel
    End Function

    Private Sub SetThirtyFifthLabel(ByVal control As System.Windows.Forms.Label)
        ThirtyFifthLabel = control
    End Sub

    Friend Function GetThirtyFifthLabel() As System.Windows.Forms.Label
        Return ThirtyFifthLabel
    End Function

    Private Sub SetThirdLayoutPanel(ByVal control As System.Windows.Forms.TableLayoutPanel)
        ThirdLayoutPanel = control
    End Sub

    Friend Function GetThirdLayoutPanel() As System.Windows.Forms.TableLayoutPanel
        Return ThirdLayoutPanel
    End Function

    Private Sub SetThirtySixthLabel(ByVal control As System.Windows.Forms.Label)
        ThirtySixthLabel = control
    End Sub

    Friend Function GetThirtySixthLabel() As System.Windows.Forms.Label
        Return ThirtySixthLabel
    End Function

    Private Sub SetThirtyNinthLabel(ByVal control As System.Windows.Forms.Label)
        ThirtyNinthLabel = control
    End Sub

    Friend Function GetThirtyNinthLabel() As System.Windows.Forms.Label
        Return ThirtyNinthLabel
    End Function

    Private Sub SetFortiethLabel(ByVal control As System.Windows.Forms.Label)
        FortiethLabel = control
    End Sub

    Friend Function GetFortiethLabel() As System.Windows.Forms.Label
        Return FortiethLabel
    End Function

    Private Sub SetFortyFirstLabel(ByVal control As System.Windows.Forms.Label)
        FortyFirstLabel = control
    End Sub

    Friend Function GetFortyFirstLabel() As System.Windows.Forms.Label
        Return FortyFirstLabel
    End Function

    Private Sub SetFortySecondLabel(ByVal control As System.Windows.Forms.Label)
        FortySecondLabel = control
    End Sub

    Friend Function GetFortySecondLabel() As System.Windows.Forms.Label
        Return FortySecondLabel
    End Function

    Private Sub SetFortyThirdLabel(ByVal control As System.Windows.Forms.Label)
        FortyThirdLabel = control
    End Sub

    Friend Function GetFortyThirdLabel() As System.Windows.Forms.Label
        Return FortyThirdLabel
    End Function

    Private Sub SetThirtyFifthTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtyFifthTextBox = control
    End Sub

    Friend Function GetThirtyFifthTextBox() As System.Windows.Forms.TextBox
        Return ThirtyFifthTextBox
    End Function

    Private Sub SetThirtySixthTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtySixthTextBox = control
    End Sub

    Friend Function GetThirtySixthTextBox() As System.Windows.Forms.TextBox
        Return ThirtySixthTextBox
    End Function

    Private Sub SetThirtySeventhTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtySeventhTextBox = control
    End Sub

    Friend Function GetThirtySeventhTextBox() As System.Windows.Forms.TextBox
        Return ThirtySeventhTextBox
    End Function

    Private Sub SetThirtyEighthTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtyEighthTextBox = control
    End Sub

    Friend Function GetThirtyEighthTextBox() As System.Windows.Forms.TextBox
        Return ThirtyEighthTextBox
    End Function

    Private Sub SetFortyFourthLabel(ByVal control As System.Windows.Forms.Label)
        FortyFourthLabel = control
    End Sub

    Friend Function GetFortyFourthLabel() As System.Windows.Forms.Label
        Return FortyFourthLabel
    End Function

    Private Sub SetThirtyNinthTextBox(ByVal control As System.Windows.Forms.TextBox)
        ThirtyNinthTextBox = control
    End Sub

    Friend Function GetThirtyNinthTextBox() As System.Windows.Forms.TextBox
        Return ThirtyNinthTextBox
    End Function

    Private Sub SetFortiethTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortiethTextBox = control
    End Sub

    Friend Function GetFortiethTextBox() As System.Windows.Forms.TextBox
        Return FortiethTextBox
    End Function

    Private Sub SetFortyFirstTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortyFirstTextBox = control
    End Sub

    Friend Function GetFortyFirstTextBox() As System.Windows.Forms.TextBox
        Return FortyFirstTextBox
    End Function

    Private Sub SetFortySecondTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortySecondTextBox = control
    End Sub

    Friend Function GetFortySecondTextBox() As System.Windows.Forms.TextBox
        Return FortySecondTextBox
    End Function

    Private Sub SetFortyFifthLabel(ByVal control As System.Windows.Forms.Label)
        FortyFifthLabel = control
    End Sub

    Friend Function GetFortyFifthLabel() As System.Windows.Forms.Label
        Return FortyFifthLabel
    End Function

    Private Sub SetFortyThirdTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortyThirdTextBox = control
    End Sub

    Friend Function GetFortyThirdTextBox() As System.Windows.Forms.TextBox
        Return FortyThirdTextBox
    End Function

    Private Sub SetFortyFourthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortyFourthTextBox = control
    End Sub

    Friend Function GetFortyFourthTextBox() As System.Windows.Forms.TextBox
        Return FortyFourthTextBox
    End Function

    Private Sub SetFortyFifthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortyFifthTextBox = control
    End Sub

    Friend Function GetFortyFifthTextBox() As System.Windows.Forms.TextBox
        Return FortyFifthTextBox
    End Function

    Private Sub SetFortySixthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortySixthTextBox = control
    End Sub

    Friend Function GetFortySixthTextBox() As System.Windows.Forms.TextBox
        Return FortySixthTextBox
    End Function

    Private Sub SetFortySeventhTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortySeventhTextBox = control
    End Sub

    Friend Function GetFortySeventhTextBox() As System.Windows.Forms.TextBox
        Return FortySeventhTextBox
    End Function

    Private Sub SetFortyEighthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortyEighthTextBox = control
    End Sub

    Friend Function GetFortyEighthTextBox() As System.Windows.Forms.TextBox
        Return FortyEighthTextBox
    End Function

    Private Sub SetFortyNinthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FortyNinthTextBox = control
    End Sub

    Friend Function GetFortyNinthTextBox() As System.Windows.Forms.TextBox
        Return FortyNinthTextBox
    End Function

    Private Sub SetFiftiethTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftiethTextBox = control
    End Sub

    Friend Function GetFiftiethTextBox() As System.Windows.Forms.TextBox
        Return FiftiethTextBox
    End Function

    Private Sub SetFiftyFirstTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftyFirstTextBox = control
    End Sub

    Friend Function GetFiftyFirstTextBox() As System.Windows.Forms.TextBox
        Return FiftyFirstTextBox
    End Function

    Private Sub SetFiftySecondTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftySecondTextBox = control
    End Sub

    Friend Function GetFiftySecondTextBox() As System.Windows.Forms.TextBox
        Return FiftySecondTextBox
    End Function

    Private Sub SetFiftyThirdTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftyThirdTextBox = control
    End Sub

    Friend Function GetFiftyThirdTextBox() As System.Windows.Forms.TextBox
        Return FiftyThirdTextBox
    End Function

    Private Sub SetFiftyFourthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftyFourthTextBox = control
    End Sub

    Friend Function GetFiftyFourthTextBox() As System.Windows.Forms.TextBox
        Return FiftyFourthTextBox
    End Function

    Private Sub SetFiftyFifthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftyFifthTextBox = control
    End Sub

    Friend Function GetFiftyFifthTextBox() As System.Windows.Forms.TextBox
        Return FiftyFifthTextBox
    End Function

    ''' <summary>
    ''' EighteenthLabel is distinct from EighteenthTextBox, whose accessors follow a few pairs
    ''' below.
    ''' </summary>
    Private Sub SetEighteenthLabel(ByVal control As System.Windows.Forms.Label)
        EighteenthLabel = control
    End Sub

    Friend Function GetEighteenthLabel() As System.Windows.Forms.Label
        Return EighteenthLabel
    End Function

    Private Sub SetSixteenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        SixteenthTextBox = control
    End Sub

    Friend Function GetSixteenthTextBox() As System.Windows.Forms.TextBox
        Return SixteenthTextBox
    End Function

    Private Sub SetNineteenthLabel(ByVal control As System.Windows.Forms.Label)
        NineteenthLabel = control
    End Sub

    Friend Function GetNineteenthLabel() As System.Windows.Forms.Label
        Return NineteenthLabel
    End Function

    Private Sub SetSeventeenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        SeventeenthTextBox = control
    End Sub

    Friend Function GetSeventeenthTextBox() As System.Windows.Forms.TextBox
        Return SeventeenthTextBox
    End Function

    Private Sub SetEighteenthTextBox(ByVal control As System.Windows.Forms.TextBox)
        EighteenthTextBox = control
    End Sub

    Friend Function GetEighteenthTextBox() As System.Windows.Forms.TextBox
        Return EighteenthTextBox
    End Function

    Private Sub SetTwentiethLabel(ByVal control As System.Windows.Forms.Label)
        TwentiethLabel = control
    End Sub

    Friend Function GetTwentiethLabel() As System.Windows.Forms.Label
        Return TwentiethLabel
    End Function

    Private Sub SetTwentyFirstLabel(ByVal control As System.Windows.Forms.Label)
        TwentyFirstLabel = control
    End Sub

    ''' <summary>
    ''' Load writes the SAL number into this label as well as into the one returned by
    ''' GetNameTextBox. Both must be updated if the number's source changes.
    ''' </summary>
    Friend Function GetTwentyFirstLabel() As System.Windows.Forms.Label
        Return TwentyFirstLabel
    End Function

    Private Sub SetSubmitButton(ByVal control As System.Windows.Forms.Button)
        SubmitButton = control
    End Sub

    Friend Function GetSubmitButton() As System.Windows.Forms.Button
        Return SubmitButton
    End Function

    ''' <summary>
    ''' The setter assigns the member named CancelButton, and the getter hands it back typed as a
    ''' Button.
    ''' </summary>
    Private Sub SetCancelButton(ByVal control As System.Windows.Forms.Button)
        CancelButton = control
    End Sub

    Friend Function GetCancelButton() As System.Windows.Forms.Button
        Return CancelButton
    End Function

    Private Sub SetThirdButton(ByVal control As System.Windows.Forms.Button)
        ThirdButton = control
    End Sub

    Friend Function GetThirdButton() As System.Windows.Forms.Button
        Return ThirdButton
    End Function

    Private Sub SetFiftySixthTextBox(ByVal control As System.Windows.Forms.TextBox)
        FiftySixthTextBox = control
    End Sub

    ''' <summary>
    ''' GetArticleBox returns this same read-only box beside the date.
    ''' </summary>
    Friend Function GetFiftySixthTextBox() As System.Windows.Forms.TextBox
        Return FiftySixthTextBox
    End Function

    Private Sub SetFortySixthLabel(ByVal control As System.Windows.Forms.Label)
        FortySixthLabel = control
    End Sub

    Friend Function GetFortySixthLabel() As System.Windows.Forms.Label
        Return FortySixthLabel
    End Function

    ''' <summary>
    ''' This setter stores the comment box in the same way as the others.
    ''' </summary>
    Private Sub SetCommentTextBox(ByVal control As System.Windows.Forms.TextBox)
        CommentTextBox = control
    End Sub

    ' The SAL number label next to the title; Load writes the SAL number into it and into TwentyFirstLabel.
    Friend Function GetNameTextBox() As System.Windows.Forms.Label
        ' Although it is named as a text box, this returns a Label, and it is the same control
        ' that GetThirtyEighthLabel returns. Callers set the number through Text.
        Return ThirtyEighthLabel
    End Function

    ' The fourth rate line's amount (rate in EleventhTextBox).
    Friend Function GetVatTextBox() As System.Windows.Forms.TextBox
        ' This is the same control as GetFifteenthTextBox. Only the name differs.
        Return FifteenthTextBox
    End Function

    Friend Function GetExtraChargeBox() As System.Windows.Forms.TextBox
        ' This reaches FifteenthTextBox by way of GetVatTextBox rather than reading the field. If
        ' GetVatTextBox is pointed at another box, this accessor follows it.
        Return GetVatTextBox()
    End Function

    ' The SAL date, stored in the archive's date column.
    Friend Function GetDescriptionTextBox() As System.Windows.Forms.DateTimePicker
        ' This returns a DateTimePicker, not a TextBox, so the stored date comes from its Value
        ' rather than from Text. It is the same control that GetDateTimePicker returns.
        Return DateTimePicker
    End Function

    ' The read-only box beside the date, which no designer code fills.
    Friend Function GetArticleBox() As System.Windows.Forms.TextBox
        ' This is the same control as GetFiftySixthTextBox, and nothing in these accessors fills
        ' it.
        Return FiftySixthTextBox
    End Function

    ' The two labels inside the first group box: the price lists of the estimate and of the contract.
    Friend Function GetQuoteListBox() As System.Windows.Forms.Label
        ' This is a Label, so the estimate's price list appears in its Text. It is the same
        ' control that GetThirtySeventhLabel returns.
        Return ThirtySeventhLabel
    End Function

    Friend Function GetContractListBox() As System.Windows.Forms.Label
        ' This is the same control as GetFifthLabel, the contract's price list. Its neighbour,
        ' GetQuoteListBox, returns the other label in that group box.
        Return FifthLabel
    End Function

End Class
