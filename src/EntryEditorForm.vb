' Edits code and description pairs held in the shared table MainForm2.OptionTable through a combo
' box and two text boxes, then saves them as XML at MainForm2.ItemsConfigPath. Save and delete
' both change the table first and then rewrite the whole file from every row in the table. The
' saveFailed field lets the save button close the form only when SaveEntries reports success. The
' combo box is bound to the table on load, and choosing an item fills both text boxes from the
' matching row.
Imports System.Xml

Public NotInheritable Class EntryEditorForm

    ''' <summary>
    ''' Set by SaveEntries and read right after it by the save button, so the form stays open when
    ''' writing fails.
    ''' </summary>
    Private saveFailed As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub EntryEditorForm_Load(ByVal sender As System.Object,
                      ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any error here is swallowed, so the combo box just stays empty when the table is
            ' unavailable.
            EntryComboBox.DataSource = MainForm2.OptionTable
            EntryComboBox.ValueMember = "codice"
        Catch
        End Try
    End Sub

    Private Sub EntryComboBox_SelectedIndexChanged(ByVal sender As System.Object,
                      ByVal e As System.EventArgs) Handles EntryComboBox.SelectedIndexChanged
        Try
            TitleTextBox.Text = EntryComboBox.Text
            For Each r As DataRow In MainForm2.OptionTable.Rows
                ' Every row is checked, so if several rows share a code, the last one fills the
                ' description; any error clears both boxes instead.
                If r("codice") = EntryComboBox.Text Then
                    ContentTextBox.Text = r("descrizione")
                End If
            Next
        Catch
            TitleTextBox.Text = String.Empty
            ContentTextBox.Text = String.Empty
        End Try

    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object,
                     ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Only closes the form; the table and the file change only through save or delete.
        Close()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object,
                      ByVal e As System.EventArgs) Handles SaveButton.Click

        ' Both boxes must be non-empty; otherwise nothing is written and a message is shown.
        If TitleTextBox.Text <> String.Empty _
            And ContentTextBox.Text <> String.Empty Then

            SaveEntries()
            ' After a failed write the form stays open so the user can retry.
            If Not saveFailed Then
                Close()
            End If
        Else
            MessageBox.Show(
                "Inserire tutti i dati della v.elemental", "Salvataggio non eseguito")
        End If
    End Sub

    Public Sub SaveEntries()
        Dim tw As XmlTextWriter = Nothing
        ' Reset on each call so an earlier failure cannot keep the form open.
        saveFailed = False
        Try
            Dim code As String = TitleTextBox.Text
            Dim descr As String = ContentTextBox.Text
            Dim v As Integer = -1
            Dim c As Integer = 0
            ' The counter c tracks the row index, and v keeps the index of the last row whose code
            ' equals the title, or -1 if none does; with rows A and B, title B gives v = 1
            ' (update) and title C gives v = -1 (add).
            For Each r As DataRow In MainForm2.OptionTable.Rows
                If TitleTextBox.Text = MainForm2.OptionTable.Rows.Item(c).Item("codice") Then
                    v = c
                End If
                c += 1
            Next

            ' The new row's values are given by position, so the table's first column must be the
            ' code and the second the description.
            If v = -1 Then
                'creare record
                MainForm2.OptionTable.Rows.Add(New Object() {code, descr})
            Else
                'modificare record
                MainForm2.OptionTable.Rows(v).Item("descrizione") = descr
            End If

            ' The table has already been changed at this point, so if the file cannot be written,
            ' the table keeps the change.
            tw = New XmlTextWriter(MainForm2.ItemsConfigPath, System.Text.Encoding.UTF8)
            tw.WriteStartDocument(True)
            tw.Formatting = Formatting.Indented
            tw.Indentation = 2
            tw.WriteStartElement("root")

            ' With an empty table only an empty root element is written.
            If MainForm2.OptionTable.Rows.Count > 0 Then
                For Each r As DataRow In MainForm2.OptionTable.Rows
                    'scrivere lista
                    tw.WriteStartElement("dato")
                    tw.WriteStartElement("codice")
                    tw.WriteString(r("codice"))
                    tw.WriteEndElement()
                    tw.WriteStartElement("descrizione")
                    tw.WriteString(r("descrizione"))
                    tw.WriteEndElement()
                    tw.WriteEndElement()
                Next
            End If

            tw.WriteEndElement()
            tw.WriteEndDocument()
            tw.Close()
        Catch ex As Exception
            saveFailed = True
            MessageBox.Show(ex.Message, "Salvataggio non eseguito")
        Finally
            If tw IsNot Nothing Then
                tw.Close()
            End If
        End Try
    End Sub


    Private Sub ClearButton_Click(ByVal sender As System.Object,
                     ByVal e As System.EventArgs) Handles _
                                                        ClearButton.Click
        ' Clears only the text boxes; the table and the file are unchanged.
        TitleTextBox.Text = String.Empty
        ContentTextBox.Text = String.Empty
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object,
                         ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim tw As XmlTextWriter = Nothing
        Dim found As Boolean = False
        Try
            Dim code As String = TitleTextBox.Text
            Dim descr As String = ContentTextBox.Text


            Dim v As Integer = -1
            Dim c As Integer = 0
            For Each r As DataRow In MainForm2.OptionTable.Rows
                If TitleTextBox.Text = MainForm2.OptionTable.Rows.Item(c).Item("codice") Then
                    v = c
                End If
                c += 1
            Next

            ' When no row matches, a message is shown, but the file is still rewritten from the
            ' unchanged table and the form closes.
            If v = -1 Then
                'elemento non trovato
                MessageBox.Show(
                        "Elemento non trovato", "Cancellazione non eseguita")
            Else
                'cancellare record
                MainForm2.OptionTable.Rows(v).Delete()
                found = True
            End If

            tw = New XmlTextWriter(MainForm2.ItemsConfigPath, System.Text.Encoding.UTF8)
            tw.WriteStartDocument(True)
            tw.Formatting = Formatting.Indented
            tw.Indentation = 2
            tw.WriteStartElement("root")

            If MainForm2.OptionTable.Rows.Count > 0 Then
                For Each r As DataRow In MainForm2.OptionTable.Rows
                    'scrivere lista
                    tw.WriteStartElement("dato")
                    tw.WriteStartElement("codice")
                    tw.WriteString(r("codice"))
                    tw.WriteEndElement()
                    tw.WriteStartElement("descrizione")
                    tw.WriteString(r("descrizione"))
                    tw.WriteEndElement()
                    tw.WriteEndElement()
                Next
            End If

            tw.WriteEndElement()
            tw.WriteEndDocument()
            tw.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Cancellazione non eseguita")
            ' Returning here skips the success message and the Close below, so the form stays open
            ' after an error.
            Return
        Finally
            If tw IsNot Nothing Then
                tw.Close()
            End If
        End Try
        ' The success message appears only when a row was deleted, but the form closes in both
        ' cases.
        If found Then MessageBox.Show("Record cancellato correttamente", "Record cancellato")
        Close()
    End Sub

End Class
