' Builds the price-list report shown by this form from the rows currently held in
' VerificaComputoMetricoEstimativo.DataGridView1. On load, each grid row is copied into a
' DataTable and, depending on its TipoRiga cell, added as a price, image, description or category
' row, while two running counters number the entries. The table is then bound to
' Report\Prezziario.rdlc, and header parameters are read from MainForm2 and EntryEditForm, which
' must already hold their data when this form opens. Any exception shows a message and is logged
' instead of rendering.
Imports Microsoft.Reporting.WinForms

Public NotInheritable Class ReportForm16

#Region "Metodi e funzioni"

    Private Sub ReportForm16_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Dim DTPrezziario As New DataTable


            ' Table columns copy the grid's column names so that each cell can be copied across by
            ' name in the row loop below.
            For i = 0 To VerificaComputoMetricoEstimativo.DataGridView1.Columns.Count - 1 Step 1


                DTPrezziario.Columns.Add(VerificaComputoMetricoEstimativo.DataGridView1.Columns(i).Name)


            Next

            'Aggiungo le colonne previste per il prezziario ma non visualizzati nella maschera
            Dim NumeroProgressivo As Integer = 1

            ' These two values carry the category and ordinal of the last "Prezzo" row forward, so
            ' that a later image row is grouped under that price.
            Dim ElencoPrezziPrecedenti As String = String.Empty
            Dim NumeroProgressivoPrecedente = 0

            Dim NumeroColonneIniziale = VerificaComputoMetricoEstimativo.DataGridView1.Columns.Count + 1
            ' The default is fixed at 1 here, so rows added from a bare value list in the
            ' "Descrizione Prezzo" branch get 1 in this column rather than the running count.
            DTPrezziario.Columns.Add("NumeroProgressivo").DefaultValue = NumeroProgressivo
            'prezzo senza sicurezza
            DTPrezziario.Columns.Add("PrezzoSenzaSicurezza")
            DTPrezziario.Columns("PrezzoSenzaSicurezza").DataType = Type.GetType("System.Decimal")
            DTPrezziario.Columns("PrezzoSenzaSicurezza").DefaultValue = 0


            'prezzo unitario
            DTPrezziario.Columns.Add("PrezzoUnitario")
            DTPrezziario.Columns("PrezzoUnitario").DataType = Type.GetType("System.Decimal")
            DTPrezziario.Columns("PrezzoUnitario").DefaultValue = 0


            'immagine
            DTPrezziario.Columns.Add("Immagine")
            DTPrezziario.Columns("Immagine").DataType = Type.GetType("System.String")


            ' One DataRow is built per grid row, and the TipoRiga strings tested below differ, so
            ' at most one branch adds it (a DataRow cannot be added twice); rows of any other
            ' type, such as "Codice Prezzo", only affect the counter.
            For Each RigaGrigliaSelezionata In VerificaComputoMetricoEstimativo.DataGridView1.Rows

                Dim RigaDatatable As DataRow = DTPrezziario.NewRow


                For i = 0 To VerificaComputoMetricoEstimativo.DataGridView1.Columns.Count - 1 Step 1

                    RigaDatatable.Item(VerificaComputoMetricoEstimativo.DataGridView1.Columns(i).Name) = RigaGrigliaSelezionata.Cells(VerificaComputoMetricoEstimativo.DataGridView1.Columns(i).Name).Value

                Next

                'Imposto il numero progressivo
                RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.NumeroProgressivo) = NumeroProgressivo


                'Aggiungo prima la riga della categoria se richiesto
                If Trim(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.TipoRiga).Value) = "Prezzo" Then

                    ' Saved before the row is added, so any following "Immagine" rows inherit this
                    ' category.
                    ElencoPrezziPrecedenti = CStr(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.Categoria).Value)

                    NumeroProgressivoPrecedente += 1
                    ' This column is not created above, so it has to arrive through the grid's own
                    ' column names.
                    RigaDatatable.Item("NumeroProgressivoPrecedente") = NumeroProgressivoPrecedente


                    'prezzo unitario
                    If IsNumeric(RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitarioSenzaSicurezza)) Then

                        ' A numeric price is rounded to two decimals, for example 3.14159 becomes
                        ' 3.14.
                        RigaDatatable.Item("PrezzoUnitario") = Math.Round(CDbl(RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitarioSenzaSicurezza)), 2)

                    ElseIf RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitarioSenzaSicurezza) IsNot Nothing And
                    RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitarioSenzaSicurezza).ToString <> "Descrizione" And
                    RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitarioSenzaSicurezza).ToString <> String.Empty Then

                        ' Text such as "12,50 €" is cut at the euro sign and converted with CDbl
                        ' under the current culture; "Descrizione" and empty text are skipped,
                        ' leaving the column default of 0.
                        RigaDatatable.Item("PrezzoUnitario") = CDbl(Split(CStr(RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitarioSenzaSicurezza)), "€")(0))

                    End If

                    'Gestico la formattazione 
                    If IsNumeric(RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.FormatoProgressivo)) Then

                        RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.FormatoProgressivo) = RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.FormatoProgressivo)

                    Else

                        ' A non-numeric format value is replaced by 100.
                        RigaDatatable.Item(Tabella_Prezzi_ComputoMetrico_Colonne.FormatoProgressivo) = 100

                    End If


                    'Aggiungo quindi la riga
                    DTPrezziario.Rows.Add(RigaDatatable)

                End If

                'Aggiungo la riga dell'immagine
                If Trim(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.TipoRiga).Value) = "Immagine" AndAlso RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.ImmaginePrezzoSingolo).Value <> String.Empty AndAlso IO.File.Exists(CStr(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.ImmaginePrezzoSingolo).Value)) Then

                    ' The image row reuses the cells copied from its own grid row, but takes the
                    ' category and ordinal of the last price and blanks the price.
                    RigaDatatable(Tabella_Prezzi_ComputoMetrico_Colonne.Categoria) = ElencoPrezziPrecedenti
                    RigaDatatable("NumeroProgressivoPrecedente") = NumeroProgressivoPrecedente
                    RigaDatatable(Tabella_Prezzi_ComputoMetrico_Colonne.PrezzoUnitario) = String.Empty
                    RigaDatatable("Immagine") = (New System.Uri(CStr(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.ImmaginePrezzoSingolo).Value))).AbsoluteUri
                    DTPrezziario.Rows.Add(RigaDatatable)

                End If

                ' The two values fill the table's first two columns by position, that is the first
                ' two grid columns, and every other column takes its default.
                If Trim(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.TipoRiga).Value) = "Descrizione Prezzo" Then
                    'Aggiungo la riga della descrizione

                    DTPrezziario.Rows.Add(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.DescrizionePrezzo).Value, RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.CodicePrezzo).Value)
                End If


                ' The counter is raised after this row's value was written, so the code row keeps
                ' the old number and the following rows get the next one.
                If Trim(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.TipoRiga).Value) = "Codice Prezzo" Then

                    'Incremento il numero progressivo
                    NumeroProgressivo += 1

                Else
                    NumeroProgressivo = NumeroProgressivo
                End If


                ' Category rows keep every copied cell unchanged.
                If Trim(RigaGrigliaSelezionata.Cells(Tabella_Prezzi_ComputoMetrico_Colonne.TipoRiga).Value) = "Categoria" Then
                    'Aggiungo per ultima la riga
                    DTPrezziario.Rows.Add(RigaDatatable)

                End If


            Next


            ' The name must match the dataset name declared inside Prezziario.rdlc, or the report
            ' finds no data.
            Dim rdPrezziario As New ReportDataSource("PrezziarioDataSet", DTPrezziario)


            'Pulisco il Report precedente
            Me.GetReportViewer.LocalReport.DataSources.Clear()


            'Imposto direttamente il path del report
            Me.GetReportViewer.LocalReport.ReportPath = "Report\Prezziario.rdlc"

            ' The path is relative, so it resolves against the process's current directory.
            Me.GetReportViewer.LocalReport.DataSources.Add(rdPrezziario)

            'Imposto la possibilita di vedere immagini
            GetReportViewer.LocalReport.EnableExternalImages = True

            'Imposto le immagini
            If MainForm2.RecordLocation <> String.Empty Then

                ' RecordLocation must be an absolute path or URI; anything else throws
                ' UriFormatException, which lands in the Catch block.
                Dim uriLogoPiccolo As New System.Uri(MainForm2.RecordLocation)
                Dim LogoPiccolo = uriLogoPiccolo.AbsoluteUri

                Dim ReportParameterLogoPiccolo As New ReportParameter(ReportParameter_LogoPiccolo, LogoPiccolo)
                Me.GetReportViewer.LocalReport.SetParameters(ReportParameterLogoPiccolo)

            End If

            ' Each header parameter is sent only when its source is non-empty; otherwise the
            ' report keeps its own default value.
            If EntryEditForm._fullTitle <> String.Empty Then

                Dim ReportParameterRegione As New ReportParameter(ReportParameter_Regione, EntryEditForm._fullTitle)
                Me.GetReportViewer.LocalReport.SetParameters(ReportParameterRegione)

            End If

            If EntryEditForm.GetSummaryTextBox.Text <> String.Empty Then

                Dim reportParameterProvincia = New ReportParameter("Provincia", EntryEditForm.GetSummaryTextBox.Text)
                Me.GetReportViewer.LocalReport.SetParameters(reportParameterProvincia)

            End If

            If EntryEditForm.GetNotesTextBox.Text <> String.Empty Then

                Dim reportParameterComune = New ReportParameter("Comune", EntryEditForm._notesText)
                Me.GetReportViewer.LocalReport.SetParameters(reportParameterComune)

            End If


            'Imposto il logo da visualizzare nell'intestazione
            If MainForm2.DetailTable.Rows.Count > 0 Then

                ' Both logos come from the first DetailTable row only and are passed as stored,
                ' without the URI conversion used for the small logo.
                If MainForm2.DetailTable.Rows(0).Item("LogoComune").ToString <> String.Empty Then
                    Dim ReportParameterLogoComune = New ReportParameter("LogoComune", MainForm2.DetailTable.Rows(0).Item("LogoComune").ToString)
                    Me.GetReportViewer.LocalReport.SetParameters(ReportParameterLogoComune)
                End If

                If MainForm2.DetailTable.Rows(0).Item("LogoRegione").ToString <> String.Empty Then
                    Dim ReportParameterLogoRegione = New ReportParameter("LogoRegione", MainForm2.DetailTable.Rows(0).Item("LogoRegione").ToString)
                    Me.GetReportViewer.LocalReport.SetParameters(ReportParameterLogoRegione)
                End If
            End If


            ' Sent unconditionally, as the text form of EntryEditForm._selectedDate.
            Dim DescrizionePrezzoDefault As ReportParameter = New ReportParameter("DescrizionePrezzoDefault", CStr(EntryEditForm._selectedDate))

            Me.GetReportViewer.LocalReport.SetParameters(DescrizionePrezzoDefault)


            'Aggiorno la visualizzazione
            Me.GetReportViewer.RefreshReport()


        Catch ex As Exception


            ' The report is not refreshed after a failure, so the viewer keeps whatever it showed
            ' before; the same text goes to both logs together with the form name.
            MessageBox.Show("Si è verificato un errore nella generazione del prezziario")
            Dim strOutput As String = "Si è verificato un errore nella generazione del prezziario" + vbNewLine & Me.Name
            ActivationState.WriteLogEntry(strOutput)
            ErrorLogger.ScriviLogErroriFile(strOutput, True)

        End Try

    End Sub

#End Region


End Class
