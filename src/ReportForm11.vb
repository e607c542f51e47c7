' Builds a report table from the estimate form's item grid and shows it in a local RDLC report
' viewer. On load, every grid column is copied into a DataTable. The grid rows are then walked and
' grouped by their description cell: an "ANALISI" row sets the code and unit used by the "A" rows
' after it, a "C" row adds only its code and description, and an "S" row moves the group counter
' on. The table is bound as "DSReport", parameters are filled from other forms where they have
' values, and the report is refreshed; any exception shows a message and writes two log entries.
Imports Microsoft.Reporting.WinForms

Public NotInheritable Class ReportForm11

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load  'CARICAMENTO REPORT VIEWER

        Try
            Dim dt As New DataTable
            For i As Integer = 0 To AppContext.Forms.EstimateForm.ItemsGrid.Columns.Count - 1
                dt.Columns.Add(AppContext.Forms.EstimateForm.ItemsGrid.Columns(i).Name)
            Next

            Dim Contatore As Integer = 1
            Dim item As String = String.Empty
            Dim colonna As String = String.Empty
            Dim codice As String = String.Empty
            Dim quantita As Double = 0
            Dim indice As Integer = 0
            Dim colonnafinale As Integer = AppContext.Forms.EstimateForm.ItemsGrid.Columns.Count + 1

            ' The default is fixed at 1 when the column is created, so rows added from a value
            ' list, such as the "C" rows below, keep 1 here whatever the counter is.
            dt.Columns.Add("Indice").DefaultValue = Contatore

            dt.Columns.Add("codice")
            ' Numeric column for the analysis total, so rows that never set it read as 0.
            dt.Columns("codice").DataType = Type.GetType("System.Double")
            dt.Columns("codice").DefaultValue = 0

            For Each row As Object In AppContext.Forms.EstimateForm.ItemsGrid.Rows

                'LOOP ALL DATA GRID VIEW COLUMN IN EACH ROW TO ADD VALUE IN DATA TABLE
                Dim TempRow As DataRow = dt.NewRow
                For i As Integer = 0 To AppContext.Forms.EstimateForm.ItemsGrid.Columns.Count - 1 'Aggiungo tutti i campi della datagridview alla datatable

                    ' Cells are looked up by the grid column name, so each table column matches a
                    ' grid column one to one.
                    TempRow(AppContext.Forms.EstimateForm.ItemsGrid.Columns(i).Name) = row.Cells(AppContext.Forms.EstimateForm.ItemsGrid.Columns(i).Name).Value

                Next

                ' The counter rises only after an "S" row, so with rows S then A the A row carries
                ' 2.
                TempRow("Indice") = Contatore

                'CONTROLLO SE LA RIGA È UNA ANALISI
                If UCase(row.Cells("DescrizioneArt").Value) = "ANALISI" Then
                    ' The code and unit of this row stay in these variables until the next
                    ' "ANALISI" row, and the "A" rows in between use them.
                    item = row.Cells("CodiceArticolo").Value.ToString
                    colonna = row.Cells("UnitadiMisura").Value.ToString
                    codice = row.Cells("CodiceArticolo").Value.ToString

                    ' Numbers the analyses in order: the third "ANALISI" row gets 3.
                    indice += 1
                    TempRow("Progressivo") = indice

                End If

                If UCase(row.Cells("DescrizioneArt").Value) = "A" Then
                    ' With unit "r x" the row is added with unit "r x". With "r g" it is not
                    ' added, though its total still counts below. A unit of just "r" has no second
                    ' word, and the exception goes to the Catch block.
                    If Split(colonna, " ")(0) = "r" Then
                        If Not Split(colonna, " ")(1) = "g" Then

                            'GESTIONE PER CATEGORIE 1 1
                            TempRow("CodiceArticolo") = codice
                            TempRow("UnitadiMisura") = Split(colonna, " ")(0) & " " & Split(colonna, " ")(1)
                            TempRow("codice") = Convert.ToDouble(TempRow("TotaleAnalisi"))
                            dt.Rows.Add(TempRow)
                        End If
                    Else
                        'GESTIONE PER CATEGORIE 1
                        TempRow("CodiceArticolo") = item
                        ' Also reached when no "ANALISI" row came first: the empty unit splits to
                        ' one empty word.
                        TempRow("UnitadiMisura") = Split(colonna, " ")(0)
                        TempRow("codice") = Convert.ToDouble(TempRow("TotaleAnalisi"))
                        dt.Rows.Add(TempRow)
                    End If

                    ' Sums TotaleAnalisi over every "A" row, including any not added, for the
                    ' "quantita" parameter.
                    quantita += TempRow("TotaleAnalisi")

                End If

                If UCase(row.Cells("DescrizioneArt").Value) = "C" Then ' GESTIONE PER CATEGORIE 2
                    ' The two values fill the table's first two columns by position, not by name.
                    dt.Rows.Add(row.Cells("CodiceArticolo").Value, row.Cells("DescrizioneArt").Value)
                End If

                If UCase(row.Cells("DescrizioneArt").Value) = "S" Then 'RIGA SUPER CATEGORIA
                    Contatore += 1
                Else
                    Contatore = Contatore
                End If

            Next

            Dim rdt As ReportDataSource

            ' This name has to match the dataset name inside the RDLC file.
            rdt = New ReportDataSource("DSReport", dt)
            ' Clearing first stops a reload from leaving a second data source bound.
            Me.Viewer.LocalReport.DataSources.Clear()

            ' A relative path, resolved against the process working directory.
            Me.Viewer.LocalReport.ReportPath = "Pagine\ICA.rdlc"

            Me.Viewer.LocalReport.DataSources.Add(rdt)

            ' Needed for the report to load the image given by the "imagePath" parameter.
            Me.Viewer.LocalReport.EnableExternalImages = True

            If Not MainForm2.RecordLocation = String.Empty Then
                ' Uri turns an absolute local path into a file URI. A relative string throws,
                ' which ends up in the Catch block.
                Dim _url As Uri = New Uri(MainForm2.RecordLocation)
                Dim reportPath As String = _url.AbsoluteUri
                Dim _reportParameter As ReportParameter = New ReportParameter("imagePath", reportPath)
                DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(_reportParameter)
            End If
            If Not EntryEditForm._fullTitle = String.Empty Then
                Dim Logo As ReportParameter = New ReportParameter("LogoEnte", EntryEditForm._fullTitle)
                DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(Logo)

            End If

            If Not AppContext.Forms.EntryEditForm.SummaryTextBox.Text = String.Empty Then
                Dim param8 As ReportParameter = New ReportParameter("NomeEnte", AppContext.Forms.EntryEditForm.SummaryTextBox.Text)
                DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(param8)
            End If

            If Not AppContext.Forms.EntryEditForm.NotesTextBox.Text = String.Empty Then
                Dim param9 As ReportParameter = New ReportParameter("Cliente", EntryEditForm._notesText)
                DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(param9)
            End If

            ' Always set, even when the date is empty.
            Dim rptParameter As ReportParameter = New ReportParameter("Progetto", CStr(EntryEditForm._selectedDate))
            DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(rptParameter)

            ' CStr formats with the current culture's decimal separator.
            Dim param6 As ReportParameter = New ReportParameter("quantita", CStr(quantita))
            DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(param6)

            ' Only the first row of the detail table supplies these parameters.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                If MainForm2.DetailTable.Rows(0)("Ca_CategorieMerc_1").ToString <> String.Empty Then
                    Dim param10 As ReportParameter = New ReportParameter("Ca_CategorieMerc_1", MainForm2.DetailTable.Rows(0)("Ca_CategorieMerc_1").ToString)
                    DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(param10)
                End If
                If MainForm2.DetailTable.Rows(0)("Ir_DefaultIdCategMerc").ToString <> String.Empty Then
                    Dim param11 As ReportParameter = New ReportParameter("Ir_DefaultIdCategMerc", MainForm2.DetailTable.Rows(0)("Ir_DefaultIdCategMerc").ToString)
                    DirectCast(Me.Viewer.LocalReport, Microsoft.Reporting.WinForms.Report).SetParameters(param11)
                End If

            End If

            Me.Viewer.RefreshReport()


        Catch ex As Exception
            ' The user sees a generic message; the exception text goes neither here nor into the
            ' log text.
            MessageBox.Show("Errore nel caricamento dei dati sul Report Viewer")
            Dim messaggio As String = "Errore nel caricamento dei dati sul Report Viewer" & " - Errore interno - " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try

    End Sub


End Class
