' Builds a report data table from the estimate grid's rows and shows it in a local RDLC report
' viewer when the form loads. The load handler copies every grid column and adds numbering, price,
' quantity and image columns. It then walks the grid rows in order, keeping running counters and
' the most recent chapter code, so that rows after a chapter marker inherit that chapter's code
' and number. Header values from other forms and from the first detail row become report
' parameters before the refresh. Any failure is shown to the user and written to two logs.
Imports Microsoft.Reporting.WinForms

Public NotInheritable Class ReportForm15

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub
    Public Sub OnReportFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The table starts with one column per grid column, under the same names, so cells can
            ' be copied by name inside the row loop.
            Dim TableCapitoli As New DataTable
            For iColumn As Integer = 0 To AppContext.Forms.EstimateForm.EstimateGrid.Columns.Count - 1
                TableCapitoli.Columns.Add(AppContext.Forms.EstimateForm.EstimateGrid.Columns(iColumn).Name)
            Next
            ' iIncremental feeds N° and iPartentesi feeds ID. Id_HTMLCapitolo and intIDcapitolo
            ' hold the code and ordinal of the latest chapter row, and these carry into the rows
            ' that follow it.
            Dim iIncremental As Integer = 1
            Dim iPartentesi As Integer = 0
            Dim Id_HTMLCapitolo As String = String.Empty
            Dim intIDcapitolo As Integer = 0
            TableCapitoli.Columns.Add("ID")
            TableCapitoli.Columns("ID").DataType = System.Type.GetType("System.String")
            TableCapitoli.Columns("ID").DefaultValue = iPartentesi.ToString
            TableCapitoli.Columns.Add("N°").DefaultValue = iIncremental
            TableCapitoli.Columns.Add("PREZZO")
            TableCapitoli.Columns("PREZZO").DataType = System.Type.GetType("System.Double")
            TableCapitoli.Columns("PREZZO").DefaultValue = 0
            TableCapitoli.Columns.Add("QUANTITA")
            TableCapitoli.Columns("QUANTITA").DataType = System.Type.GetType("System.Double")
            TableCapitoli.Columns("QUANTITA").DefaultValue = 0
            TableCapitoli.Columns.Add("IMMAGINE")
            TableCapitoli.Columns("IMMAGINE").DataType = System.Type.GetType("System.String")
            ' Each grid row fills a new DataRow with all its cells, but that row enters the table
            ' only in branches that call Rows.Add(r), so other types are dropped. For example,
            ' with a chapter row followed by an item row, the chapter sets intIDcapitolo and
            ' iPartentesi to 1. The item then gets the chapter's Codice, IDCapitolo 1 and ID 1.
            For Each row In AppContext.Forms.EstimateForm.EstimateGrid.Rows
                Dim r As DataRow = TableCapitoli.NewRow
                For iColumn As Integer = 0 To AppContext.Forms.EstimateForm.EstimateGrid.Columns.Count - 1
                    r(AppContext.Forms.EstimateForm.EstimateGrid.Columns(iColumn).Name) = row.Cells(AppContext.Forms.EstimateForm.EstimateGrid.Columns(iColumn).Name).Value
                Next
                r("N°") = iIncremental
                ' A chapter row becomes the current chapter. Its Codice is remembered, and the
                ' chapter counter is increased before being stored in IDCapitolo.
                If UCase(row.Cells("Tipo").Value) = ChrW(9679) Then
                    Id_HTMLCapitolo = row.Cells("Codice").Value
                    intIDcapitolo = intIDcapitolo + 1
                    iPartentesi = iPartentesi + 1
                    r("IDCapitolo") = intIDcapitolo
                    TableCapitoli.Rows.Add(r)
                End If
                ' An item row replaces its own code with the current chapter's code. QUANTITA is
                ' parsed from U.M. only when that cell is non-empty.
                If UCase(row.Cells("Tipo").Value) = "Œ¶" Then
                    r("Codice") = Id_HTMLCapitolo
                    r("IDCapitolo") = intIDcapitolo
                    r("PREZZO") = Convert.ToDouble(r("Prezzo"))
                    If r("U.M.") <> String.Empty Then r("QUANTITA") = Convert.ToDouble(r("U.M."))
                    TableCapitoli.Rows.Add(r)
                End If

                If UCase(row.Cells("Tipo").Value) = "IMMAGINE" Then
                    iPartentesi = iPartentesi + 1
                    ' An image row is added only when its path names an existing file. The path
                    ' becomes an absolute file URI for the report's external image. A skipped
                    ' image still advances iPartentesi.
                    If row.Cells("Percorso").Value <> String.Empty AndAlso System.IO.File.Exists(row.Cells("Percorso").Value) Then
                        r("Codice") = Id_HTMLCapitolo
                        r("IDCapitolo") = intIDcapitolo
                        r("Unità") = String.Empty
                        r("IMMAGINE") = New System.Uri(row.Cells("Percorso").Value).AbsoluteUri
                        TableCapitoli.Rows.Add(r)
                    End If

                End If

                If UCase(row.Cells("Tipo").Value) = "@@@@«" Then
                    ' Adds a separate row, filling only the first two table columns by position.
                    ' The DataRow r is not used here.
                    TableCapitoli.Rows.Add(row.Cells("Descrizione").Value, row.Cells("Importo").Value)
                End If
                If UCase(row.Cells("Tipo").Value) = "$$" Then
                    ' The increase happens after N° was written, so it shows from the next row on.
                    iIncremental = iIncremental + 1
                    iPartentesi = iPartentesi + 1

                Else
                    iIncremental = iIncremental
                End If
                If UCase(row.Cells("Tipo").Value) = "§" Then
                    TableCapitoli.Rows.Add(r)
                    iPartentesi = iPartentesi + 1
                End If
                ' This is set after the row is added, but it still updates that row because the
                ' table holds the same DataRow object.
                r("ID") = iPartentesi


            Next


            ' The name c must match the dataset in the layout, which loads from a path relative to
            ' the working directory.
            Dim ds3 As New ReportDataSource("c", TableCapitoli)
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.ReportPath = "Layout\Prezziario.rdlc"
            ReportViewer1.LocalReport.DataSources.Add(ds3)
            ' This is needed for the logo and image rows, whose values are file URIs.
            ReportViewer1.LocalReport.EnableExternalImages = True

            ' Optional header parameters are sent only when their source value is non-empty.
            If MainForm2.RecordLocation <> String.Empty Then
                Dim Url = New System.Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim Intestazione As New ReportParameter("Logo", Url)
                ReportViewer1.LocalReport.SetParameters(Intestazione)
            End If
            If EntryEditForm._fullTitle <> String.Empty Then
                Dim Intestazione As New ReportParameter("Intestazione", EntryEditForm._fullTitle)
                ReportViewer1.LocalReport.SetParameters(Intestazione)
            End If

            If AppContext.Forms.EntryEditForm.GetSummaryTextBox.Text <> String.Empty Then

                Dim para1 As New ReportParameter("Data", AppContext.Forms.EntryEditForm.GetSummaryTextBox.Text)
                ReportViewer1.LocalReport.SetParameters(para1)
            End If
            If AppContext.Forms.EntryEditForm.GetNotesTextBox.Text <> String.Empty Then
                Dim Programma As New ReportParameter("Programma", EntryEditForm._notesText)
                ReportViewer1.LocalReport.SetParameters(Programma)
            End If
            ' Note and project text come only from the first detail row, and only when the table
            ' has rows.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                If MainForm2.DetailTable.Rows(0).Item("Note").ToString <> String.Empty Then
                    Dim nota As New ReportParameter("Note", MainForm2.DetailTable.Rows(0).Item("Note").ToString)
                    ReportViewer1.LocalReport.SetParameters(nota)
                End If
                If MainForm2.DetailTable.Rows(0).Item("Progetto").ToString <> String.Empty Then
                    Dim Pr As New ReportParameter("Progetto", MainForm2.DetailTable.Rows(0).Item("Progetto").ToString)
                    ReportViewer1.LocalReport.SetParameters(Pr)
                End If

            End If

            ' Modello is always set, whatever happened with the other parameters.
            Dim Operazione As New Microsoft.Reporting.WinForms.ReportParameter("Modello", EntryEditForm._selectedDate)
            ReportViewer1.LocalReport.SetParameters(Operazione)
            Console.WriteLine(Operazione)
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' The logs get the form name and the full exception text, while the user sees only the
            ' message.
            MessageBox.Show(Ml.Frm_Report_RicercaInPreviewComputo & vbNewLine & ex.Message)
            Dim msgG As String = Ml.Frm_Report_RicercaInPreviewComputo & vbNewLine & Me.Name & vbNewLine & ex.ToString()
            ActivationState.WriteLogEntry(msgG)
            ErrorLogger.LogError(msgG, True)

        End Try


    End Sub



End Class
