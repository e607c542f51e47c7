' Fills a local report viewer when the form loads. It flattens the rows of the grid editor into a
' DataTable and hands that table, with header values from the entry and main forms, to a
' client-side report definition. Each grid row is sorted by its Categoria cell: sector headers set
' a unit price and a labour flag that later item rows inherit, item rows add quantity times that
' price to running totals, and marker rows add images, free text or new groups. Grid order
' matters, since sector state carries forward until the next header, and the totals become report
' parameters after the loop.
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public NotInheritable Class ReportForm

    ''' <summary>
    ''' Everything runs inside one Try, so a failure at any step stops the report and ends in the
    ''' generic message and log calls below, including a cell that can't be converted to a number.
    ''' </summary>
    Public Sub BuildReport(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' The grid's own columns come first, so rows added from positional value lists fill
            ' the grid's first columns.
            Dim tb = New DataTable

            For kk = 0 To My.Forms.GridEditorForm.MainGrid.Columns.Count - 1

                tb.Columns.Add(My.Forms.GridEditorForm.MainGrid.Columns(kk).Name)
            Next

            ' progressivo becomes IDTipo and splits rows into blocks at each ##NUOVO; xLinked
            ' counts header, image, new-block and ##RIGA rows and becomes IDParent;
            ' codiceIntestazione numbers sector headers and becomes Posizione.
            Dim progressivo = 1
            Dim xLinked As Integer = 0
            Dim strCateg = String.Empty
            Dim codiceIntestazione = 0
            Dim xColsCount = My.Forms.GridEditorForm.MainGrid.Columns.Count + 1
            Dim xTotale As Double
            Dim xSomma As Double
            Dim xSommaManodopera As Double
            Dim xRilevanteManodopera As Boolean

            ' Defaults are read once here, so IDParent starts as "0" and IDTipo as 1 in any row
            ' where they aren't set later.
            tb.Columns.Add("IDParent")
            tb.Columns("IDParent").DataType = System.Type.GetType("System.String")
            tb.Columns("IDParent").DefaultValue = xLinked.ToString
            tb.Columns.Add("IDTipo").DefaultValue = progressivo
            tb.Columns.Add("Quantita")
            tb.Columns("Quantita").DataType = System.Type.GetType("System.Double")
            tb.Columns("Quantita").DefaultValue = 0

            tb.Columns.Add("Prezzo")
            tb.Columns("Prezzo").DataType = System.Type.GetType("System.Double")
            tb.Columns("Prezzo").DefaultValue = 0

            tb.Columns.Add("TotaleRiga")
            tb.Columns("TotaleRiga").DataType = System.Type.GetType("System.Double")
            tb.Columns("TotaleRiga").DefaultValue = 0
            tb.Columns.Add("ValoreImmagineRif")
            tb.Columns("ValoreImmagineRif").DataType = System.Type.GetType("System.String")

            ' A row is built for every grid row, but rows whose Categoria matches none of the
            ' cases below are never added to the table.
            For Each riga In My.Forms.GridEditorForm.MainGrid.Rows
                Dim nRiga2 As DataRow = tb.NewRow

                For i = 0 To (My.Forms.GridEditorForm.MainGrid.Columns.Count - 1)
                    nRiga2(My.Forms.GridEditorForm.MainGrid.Columns(i).Name) = riga.Cells(My.Forms.GridEditorForm.MainGrid.Columns(i).Name).Value
                Next

                nRiga2("IDTipo") = progressivo
                'Raggruppamento per Settore
                If UCase(riga.Cells("Categoria").Value) = "##SETTORE" Then

                    ' The sector name, header number and labour flag stay in effect for every
                    ' following row until the next ##SETTORE.
                    strCateg = riga.Cells("SettoreMerceologico").Value
                    codiceIntestazione = codiceIntestazione + 1
                    xLinked = xLinked + 1
                    nRiga2("Posizione") = codiceIntestazione
                    xRilevanteManodopera = riga.Cells("Rilevante Manodopera").Value

                    ' A numeric unit cell is rounded to two places; other text is converted from
                    ' what precedes its first percent sign; "-", "%" and empty leave Prezzo at its
                    ' default 0.
                    If IsNumeric(nRiga2("UnitàMisura")) Then
                        nRiga2("Prezzo") = Math.Round(CDbl(nRiga2("UnitàMisura")), 2)
                    ElseIf nRiga2("UnitàMisura") IsNot Nothing And nRiga2("UnitàMisura") <> "-" And nRiga2("UnitàMisura") <> String.Empty And nRiga2("UnitàMisura") <> "%" Then
                        nRiga2("Prezzo") = CDbl(Split(nRiga2("UnitàMisura"), "%")(0))
                    End If

                    ' xSomma holds this header's price as the multiplier for all item rows until
                    ' the next header.
                    xSomma = nRiga2("Prezzo")
                    tb.Rows.Add(nRiga2)

                End If

                If UCase(riga.Cells("Categoria").Value) = "##" Then

                    nRiga2("SettoreMerceologico") = strCateg
                    nRiga2("Posizione") = codiceIntestazione

                    ' For percentage items TotaleRiga is Qta when given, otherwise the "%" column
                    ' divided by 100, so 50 gives 0.5.
                    If nRiga2("UnitàMisura") = "%" Then

                        If nRiga2("Qta") <> String.Empty And nRiga2("Qta") <> "N.D." Then

                            nRiga2("TotaleRiga") = Convert.ToDouble(nRiga2("Qta"))

                        Else

                            Try

                                nRiga2("TotaleRiga") = nRiga2("%") / 100

                            Catch

                                ' A missing or unreadable percentage counts as nothing, as the
                                ' column holds numbers only.
                                nRiga2("TotaleRiga") = 0

                            End Try

                        End If

                        nRiga2("Quantita") = Convert.ToDouble(nRiga2("Quantità"))

                    Else

                        ' Other items use Qta as their factor, or 1 when Qta is empty or "N.D.".
                        If nRiga2("Qta") <> String.Empty And nRiga2("Qta") <> "N.D." Then

                            nRiga2("TotaleRiga") = Convert.ToDouble(nRiga2("Qta"))

                        Else

                            nRiga2("TotaleRiga") = 1

                        End If

                        nRiga2("Quantita") = Convert.ToDouble(nRiga2("Quantità"))

                    End If

                    tb.Rows.Add(nRiga2)
                    ' Example: header price 12 and an item with Qta 3 give TotaleRiga 3 and add
                    ' 36; a percentage item with empty Qta and 50 in "%" adds 0.5 × 12 = 6. The
                    ' labour sum grows only while the current sector's flag is true.
                    xTotale += nRiga2("TotaleRiga") * xSomma
                    If xRilevanteManodopera Then
                        xSommaManodopera += nRiga2("TotaleRiga") * xSomma
                    End If

                End If

                'Verifico immagine
                If UCase(riga.Cells("Categoria").Value) = "VALOREIMMAGINERIF" Then

                    ' The counter moves for every image row, even when the file check below drops
                    ' it.
                    xLinked = xLinked + 1

                    If riga.Cells("PercorsoImmagine").Value <> String.Empty AndAlso File.Exists(riga.Cells("PercorsoImmagine").Value) Then

                        nRiga2("SettoreMerceologico") = strCateg
                        nRiga2("Posizione") = codiceIntestazione
                        nRiga2("Descrizione") = String.Empty
                        ' The path becomes a file URI that the report can load as an external
                        ' image.
                        nRiga2("ValoreImmagineRif") = New Uri(riga.Cells("PercorsoImmagine").Value).AbsoluteUri
                        tb.Rows.Add(nRiga2)

                    End If

                End If

                If UCase(riga.Cells("Categoria").Value) = "##TESTO" Then

                    ' This adds a separate row by position: Codice and Testo fill the table's
                    ' first two columns, whatever those are named, and the rest take defaults;
                    ' nRiga2 itself isn't added here.
                    tb.Rows.Add(riga.Cells("Codice").Value, riga.Cells("Testo").Value)

                End If

                If UCase(riga.Cells("Categoria").Value) = "##NUOVO" Then

                    ' The rows after this marker get the next IDTipo; the marker row itself isn't
                    ' added.
                    progressivo = progressivo + 1
                    xLinked = xLinked + 1
                Else

                    progressivo = progressivo
                End If

                If UCase(riga.Cells("Categoria").Value) = "##RIGA" Then

                    ' The row goes in as copied from the grid, without sector name or Posizione.
                    tb.Rows.Add(nRiga2)
                    xLinked = xLinked + 1

                End If

                ' This runs after the row was added, and the table holds the same DataRow, so the
                ' stored row gets xLinked as it stands after this row's own increment; the first
                ' sector header gets 1.
                nRiga2("IDParent") = xLinked

            Next

            ' The name must match the dataset declared in the report definition for its fields to
            ' bind.
            Dim dss = New ReportDataSource("DsUnitaMisureArticoliCostSegCat", tb)

            ReportViewer1.LocalReport.DataSources.Clear()

            ' A relative path, resolved against the process's current directory.
            ReportViewer1.LocalReport.ReportPath = "Ricerca\ReportUnitaMisure.rdlc"
            ReportViewer1.LocalReport.DataSources.Add(dss)
            ' Lets the report load the file URIs in ValoreImmagineRif and the Intestazione
            ' parameter.
            ReportViewer1.LocalReport.EnableExternalImages = True


            ' Optional parameters are set only when their source has text; otherwise the report's
            ' own defaults apply.
            If MainForm2.RecordLocation <> String.Empty Then

                Dim ur = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim repParams = New ReportParameter("Intestazione", ur)
                ReportViewer1.LocalReport.SetParameters(repParams)

            End If

            'Trattamento contratti
            If EntryEditForm._fullTitle <> String.Empty Then

                Dim repParams = New ReportParameter("Contratto", EntryEditForm._fullTitle)
                ReportViewer1.LocalReport.SetParameters(repParams)

            End If

            'Trattamento progetti
            If My.Forms.EntryEditForm.SummaryTextBox.Text <> String.Empty Then

                Dim repParams = New ReportParameter("Progetto", My.Forms.EntryEditForm.SummaryTextBox.Text)
                ReportViewer1.LocalReport.SetParameters(repParams)

            End If

            If My.Forms.EntryEditForm.NotesTextBox.Text <> String.Empty Then

                Dim repParams = New ReportParameter("EstremiProgetto", EntryEditForm._notesText)
                ReportViewer1.LocalReport.SetParameters(repParams)

            End If

            ' Only the first row of DetailTable is read.
            If MainForm2.DetailTable.Rows.Count > 0 Then

                If MainForm2.DetailTable.Rows(0)("ImportoSicurezza").ToString <> String.Empty Then
                    Dim repParams = New ReportParameter("ImportoSicurezza", MainForm2.DetailTable.Rows(0)("ImportoSicurezza").ToString)
                    ReportViewer1.LocalReport.SetParameters(repParams)

                End If

                If MainForm2.DetailTable.Rows(0)("ImportoCosti").ToString <> String.Empty Then
                    Dim repParams = New ReportParameter("ImportoCosti", MainForm2.DetailTable.Rows(0)("ImportoCosti").ToString)
                    ReportViewer1.LocalReport.SetParameters(repParams)

                End If
            End If

            ' These last three parameters are always set, and CStr formats them with the current
            ' culture.
            Dim rep1 = New ReportParameter("DateDiffComputo", CStr(EntryEditForm._selectedDate))
            ReportViewer1.LocalReport.SetParameters(rep1)

            Dim rep2 = New ReportParameter("TotaleComputo", CStr(xTotale))
            ReportViewer1.LocalReport.SetParameters(rep2)

            ' IvaComputo receives the sum built only from sectors flagged Rilevante Manodopera.
            Dim rep3 = New ReportParameter("IvaComputo", CStr(xSommaManodopera))
            ReportViewer1.LocalReport.SetParameters(rep3)

            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' The user sees a generic message, and both log entries carry the form name but not
            ' the exception text.
            MessageBox.Show("Si è verificato un errore.")
            Dim xMSG As String = "Si è verificato un errore." + vbCrLf + Name
            ActivationState.WriteLogEntry(xMSG)
            ErrorLogger.LogToServer(xMSG, True)
        End Try

    End Sub
End Class
