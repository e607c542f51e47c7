Imports Prezziario

' The start's licence check and the licence states, as HandleLoad and the menus reach them.
Public Class LicenceTests

    <Fact>
    Public Sub NoLicenceStateDisablesTheGatedCommandsAndReadsNoKey()
        ' ApplyActivationState is called with a state name alone and no form in hand; the asserts
        ' then read its effect from the main window's default instance: MenuItem13, MenuItem15,
        ' Button02 and FeatureItem02 off, FeatureItem04 left on, and LicenseKey set to
        ' ErrorLogger.KeyNone.
        ActivationState.ApplyActivationState(StringDecoder.Decode(-413558976))
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Assert.False(main.MenuItem13.Enabled)
        Assert.False(main.MenuItem15.Enabled)
        Assert.False(main.Button02.Enabled)
        Assert.False(main.FeatureItem02.Enabled)
        Assert.True(main.FeatureItem04.Enabled)
        Assert.Equal(ErrorLogger.KeyNone, MainForm2.LicenseKey)
        ' Appending an empty string turns a Nothing profile into an empty string, so Contains
        ' always gets a value to look for.
        Assert.Contains(MainForm2.SelectedProfile & "", main.StatusLabel.Text)
    End Sub

    <Fact>
    Public Sub CheckStateWithoutKeyLeavesTheEditingCommandsOff()
        MainForm2.DataLoaded = True
        MainForm2.SelectedProfile = Nothing
        ActivationState.ApplyActivationState(StringDecoder.Decode(-413558976))
        ' The second state is applied after the first, so it starts from the commands that the
        ' first one switched off.
        ActivationState.ApplyActivationState(StringDecoder.Decode(-413544784))
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Assert.False(main.saveMenuItem.Enabled)
        Assert.False(main.MenuItem13.Enabled)
        Assert.False(main.FeatureItem30.Enabled)
        Assert.NotEqual(ErrorLogger.ProfileName, MainForm2.SelectedProfile)
    End Sub

End Class
