Imports Microsoft.Reporting.WinForms

Public NotInheritable Class DataReportForm

    ''' <summary>
    ''' Copies the rows of frmAnlNspLavoro's grid into a new table and adds a row number and an
    ''' analysis counter. It then fills report parameters from the open forms and renders the
    ''' report.
    ''' </summary>
    Public Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'definisco un datatable
            Dim newdt As New DataTable
            Dim nuovaRiga As DataRow

            Dim c, r As System.Int32

            'aggiungo le colonne
            For c = 0 To frmAnlNspLavoro.DataGridView1.Columns.Count - 1
                'aggiungo le colonne
                newdt.Columns.Add(frmAnlNspLavoro.DataGridView1.Columns(c).Name)
            Next

            Dim RowIndex As Int32 = 1
            Dim codice As String = String.Empty
            Dim descrizione As String = String.Empty
            Dim sing As Integer = 0
            Dim importo As String = String.Empty

            Dim colCount As System.Int32 = frmAnlNspLavoro.DataGridView1.Columns.Count + 1

            'aggiung colonna riga
            newdt.Columns.Add("NR_RIGA").DefaultValue = RowIndex
            newdt.Columns.Add("nrsing")
            newdt.Columns("nrsing").DataType = System.Type.GetType("System.Int32")
            ' Rows that never get a counter keep 0 in nrsing.
            newdt.Columns("nrsing").DefaultValue = 0

            'per ogni riga del dtg
            For Each row As Object In frmAnlNspLavoro.DataGridView1.Rows
                'definisco la nuova riga
                nuovaRiga = newdt.NewRow
                'aggiungo la riga
                For r = 0 To frmAnlNspLavoro.DataGridView1.Columns.Count - 1
                    'aggiungo le colonne
                    nuovaRiga.Item(frmAnlNspLavoro.DataGridView1.Columns(r).Name) = row.Cells(frmAnlNspLavoro.DataGridView1.Columns(r).Name).Value
                Next


                'aggiungo il nr_riga manuale
                nuovaRiga("NR_RIGA") = RowIndex


                'se è una riga di analisi
                If UCase(row.Cells("IMPORTO_RIGA").Value) = "#ANALISINSP" Then

                    codice = row.Cells("CODICE").Value
                    descrizione = row.Cells("DESCRIZIONE").Value
                    ' Each analysis row increments the counter, so the detail rows that follow it
                    ' share its number.
                    sing = sing + 1
                    nuovaRiga("nrsing") = sing
                    'cerco l'importo
                    importo = row.Cells("IMPORTO").Value

                End If


                'se e' una riga di dettaglio
                If UCase(row.Cells("IMPORTO_RIGA").Value) = "ANALISINSP" Then

                    'aggiungo i codici perche il doppio clic li rimuove
                    nuovaRiga("CODICE") = codice
                    nuovaRiga("DESCRIZIONE") = descrizione
                    nuovaRiga("nrsing") = sing
                    nuovaRiga("IMPORTO") = importo
                    ' The column read here must hold a number, or the conversion throws and no
                    ' report is shown.
                    nuovaRiga("nrsing") = Convert.ToDouble(nuovaRiga(StringDecoder.Decode(-413575011)))


                    'aggiungo la riga
                    If importo <> String.Empty Then
                        ' The row is added only under an analysis row that carries an amount.
                        newdt.Rows.Add(nuovaRiga)
                    End If

                End If

                'se è una riga avanzamento
                If UCase(row.Cells("IMPORTO_RIGA").Value) = "PREV" Then
                    ' This is a positional add, so the two values fill the first two columns.
                    ' NR_RIGA takes its default, which was fixed at 1 when the column was created,
                    ' not the current RowIndex.
                    newdt.Rows.Add(row.Cells("CODICE").Value, row.Cells("IMPORTO_RIGA").Value)
                End If

                'controllo se la riga richiede il numero
                If UCase(row.Cells("IMPORTO_RIGA").Value) = "NR_RIGA" Then
                    'incremento il nr riga con codice
                    RowIndex = RowIndex + 1

                Else
                    'incremento il nr riga con codice
                    RowIndex = RowIndex

                End If

            Next


            'setto il datasource per il report
            Dim RigaAnalisiNspDataSource As New ReportDataSource("dbpDataSet", newdt)

            'svuoto il datasource e lo reimposto per il report
            Me.ReportViewer1.LocalReport.DataSources.Clear()

            'setto il path e il datasource
            Me.ReportViewer1.LocalReport.ReportPath = "..\report\RapAnalisi.rdlc"
            ' "dbpDataSet" must match the dataset name in the report definition. The data source
            ' set in the designer was cleared just above.
            Me.ReportViewer1.LocalReport.DataSources.Add(RigaAnalisiNspDataSource)
            Me.ReportViewer1.LocalReport.EnableExternalImages = True

            'controllo se il percorso non e' vuoto
            If MainForm2.RecordLocation <> String.Empty Then

                'set report param copertina
                Dim url As String = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim site As New ReportParameter("Site", url)
                Me.ReportViewer1.LocalReport.SetParameters(site)

            End If


            'controllo se il titolo non e' vuoto
            If EntryEditForm._fullTitle <> String.Empty Then

                'set report param copertina
                Dim TipoDoc As New ReportParameter("Company", EntryEditForm._fullTitle)
                ' SetParameters throws for a name the report does not define, so each parameter
                ' name must exist in RapAnalisi.rdlc.
                Me.ReportViewer1.LocalReport.SetParameters(TipoDoc)

            End If


            'controllo se la descrizione analisi non è vuota
            If EntryEditForm.txtDescrizione.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("DescrizioneAnalisi", EntryEditForm.txtDescrizione.Text)
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'set dell'unità
            If EntryEditForm.txtumisura.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("UMAnalisi", EntryEditForm.txtumisura.Text)
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'set the perc spese generali
            Dim UM As New ReportParameter("PercSpeseGen", CStr(EntryEditForm._selectedDate))
            Me.ReportViewer1.LocalReport.SetParameters(UM)

            ' The count check keeps Rows(0) from throwing when the detail table is empty.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                'controllo se l'unita di misura non è vuota
                If MainForm2.DetailTable.Rows(0).Item("UnitaMisura").ToString <> String.Empty Then
                    Dim NRRiga As New ReportParameter("UnitaMisura", CStr(MainForm2.DetailTable.Rows(0).Item("UnitaMisura").ToString))
                    Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
                End If

                'controllo se la descrizione lavoro non è vuota
                If MainForm2.DetailTable.Rows(0).Item("DescrizioneLavoro").ToString <> String.Empty Then
                    Dim NRRiga As New ReportParameter("DescrizioneLavoro", CStr(MainForm2.DetailTable.Rows(0).Item("DescrizioneLavoro").ToString))
                    Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
                End If
            End If


            'rendering del report
            Me.ReportViewer1.RefreshReport()
        Catch
            'in caso di errore
            MessageBox.Show("Errore stampa ErroriEstimo!")

            Dim SingError As String
            SingError = "Errore stampa ErroriEstimo!" & vbNewLine & "In modulo: " & Me.Name

            'registro l'errore
            ActivationState.WriteLogEntry(SingError)
            'scrivi errore
            ErrorLogger.errore_chiusuraSW(SingError, True)
        End Try
    End Sub

End Class
