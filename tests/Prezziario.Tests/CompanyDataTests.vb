Imports Prezziario

' The checks that the company data's Save runs before it writes the file.
Public Class CompanyDataTests

    <Fact>
    Public Sub ProvinceMustBeAnItalianCodeInEitherCase()
        Assert.True(ActivationState.IsProvinceCode("mi"))
        Assert.True(ActivationState.IsProvinceCode("RM"))
        Assert.False(ActivationState.IsProvinceCode("XX"))
        Assert.False(ActivationState.IsProvinceCode(Nothing))
    End Sub

    <Fact>
    Public Sub PostcodeMustBeFiveDigits()
        Assert.True(ActivationState.IsPostcode("20100"))
        Assert.False(ActivationState.IsPostcode("2010"))
        Assert.False(ActivationState.IsPostcode("2010A"))
    End Sub

End Class
