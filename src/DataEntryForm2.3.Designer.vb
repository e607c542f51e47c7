Partial Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents SummaryLabelFour As System.Windows.Forms.Label
    Friend WithEvents SummaryLabelFive As System.Windows.Forms.Label
    Friend WithEvents SummaryLabelSix As System.Windows.Forms.Label
    Friend WithEvents SummaryLabelSeven As System.Windows.Forms.Label
    Friend WithEvents SummaryLabelEight As System.Windows.Forms.Label
    Friend WithEvents SummaryTextBoxThree As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBoxFour As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBoxFive As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBoxSix As System.Windows.Forms.TextBox
    Friend WithEvents SummaryLabelNine As System.Windows.Forms.Label
    Friend WithEvents SummaryTextBoxSeven As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBoxEight As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBoxNine As System.Windows.Forms.TextBox
    Friend WithEvents SummaryTextBoxTen As System.Windows.Forms.TextBox
    Friend WithEvents SummaryLabelTen As System.Windows.Forms.Label
    Friend WithEvents TotalTextBoxOne As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxTwo As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxThree As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxFour As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxFive As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxSix As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxSeven As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxEight As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxNine As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxTen As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxEleven As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxTwelve As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBoxThirteen As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabelOne As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents ReferenceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
End Class
