''' <summary>
''' Shows an about dialog whose labels are filled on load from values read off MainForm2, with the
''' database label and contact link depending on whether the selected profile equals
''' ErrorLogger.DemoProfile. If loading fails, it shows a message box and writes the same text both
''' to ActivationState's log and to ErrorLogger. The contact link opens the web page form from
''' AppContext.Forms and closes this dialog. The close button disposes the form.
''' </summary>
Public NotInheritable Class AboutForm

    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            LicenseTitleLabel.Text = MainForm2.SelectedProfile
            VersionLabel.Text = MainForm2.ConnessioneXpress
            BuildDateLabel.Text = MainForm2.SegnalibroSorgente
            WebsiteLabel.Text = MainForm2.ConnessioneSQLServer
            SupportLabel.Text = MainForm2.ConnessioneEMail

            ' Both branches below show this label again, so it stays hidden only if an exception
            ' is raised before a branch completes.
            DatabaseLabel.Visible = False

            If MainForm2.SelectedProfile = ErrorLogger.DemoProfile Then

                CopyrightTitleLabel.Visible = False
                ContactLink.Visible = True

                DatabaseLabel.Text = "prezziario_2.mdb"
                DatabaseLabel.ForeColor = Color.Red
                DatabaseLabel.Visible = True

            Else
                CopyrightTitleLabel.Visible = False
                ContactLink.Visible = False
                DatabaseLabel.Text = "prezziario.mdb"
                DatabaseLabel.ForeColor = Color.Green
                DatabaseLabel.Visible = True
            End If

        Catch
            MessageBox.Show("Errore nel caricamento delle impostazioni")
            Dim logMessage As String = "[ERRORE] " & "Caricamento di " & Me.Name

            ActivationState.WriteLogEntry(logMessage)
            ErrorLogger.WriteError(logMessage, True)
        End Try

    End Sub

    Private Sub AboutForm_Closing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing


    End Sub

    Private Sub ContactLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ContactLink.LinkClicked

        ' Activate brings the web page form to the front even when it was already open, before
        ' this dialog closes.
        AppContext.Forms.WebPageForm.Show()
        AppContext.Forms.WebPageForm.Activate()
        Me.Close()

    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        MyBase.Dispose()
    End Sub
End Class
