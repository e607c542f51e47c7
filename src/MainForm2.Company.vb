' The main window's openers for the company-data screen and the About box, which no handler of
' the first commit shows. The lead joins each to its menu item (AboutForm: MenuInfo).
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
