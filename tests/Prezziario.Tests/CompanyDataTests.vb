Imports Prezziario

' The checks that the company data's Save runs before it writes the file.
Public Class CompanyDataTests

    <Fact>
    Public Sub ProvinceMustBeAnItalianCodeInEitherCase()
        Assert.True(ActivationState.dag("mi"))
        Assert.True(ActivationState.dag("RM"))
        Assert.False(ActivationState.dag("XX"))
        Assert.False(ActivationState.dag(Nothing))
    End Sub

    <Fact>
    Public Sub PostcodeMustBeFiveDigits()
        Assert.True(ActivationState.dad("20100"))
        Assert.False(ActivationState.dad("2010"))
        Assert.False(ActivationState.dad("2010A"))
    End Sub

End Class
