' The main window's openers for the company-data screen (MainForm) and the About box (AboutForm).
' No menu item opens them: the items that could hold them have hidden texts (see README).
Partial Public NotInheritable Class MainForm2

    ''' <summary>Opens the company and bank data (MainForm, "Aziende").</summary>
    Friend Sub ShowCompanyData(ByVal sender As Object, ByVal e As EventArgs)
        My.Forms.MainForm.Show()
        My.Forms.MainForm.Activate()
    End Sub

    ''' <summary>Opens the About box (AboutForm).</summary>
    Friend Sub ShowAboutWindow(ByVal sender As Object, ByVal e As EventArgs)
        My.Forms.AboutForm.Show()
        My.Forms.AboutForm.Activate()
    End Sub

End Class
