Partial Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents FortySecondLabel As System.Windows.Forms.Label
    Friend WithEvents FortyThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FortyFourthLabel As System.Windows.Forms.Label
    Friend WithEvents FortyFifthLabel As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirtyEighthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirtyNinthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortiethTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortyFirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FortySecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortyThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortyFourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortyFifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents FortySixthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortySeventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortyEighthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortyNinthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FiftiethTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FiftyFirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FiftySecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FiftyThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FiftyFourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FiftyFifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SixteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SeventeenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwentyFirstLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents FiftySixthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FortySixthLabel As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
End Class
