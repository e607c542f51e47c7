''' <summary>
''' Builds and shows a price-list report when the form loads. For each row of
''' GridEditorForm.MainTable whose PC equals the number read from EntryEditForm's YearComboBox, it
''' looks for matching "EP" entries, first in the Ricerca_Voce grid and then in
''' GridEditorForm.ChangeTable. For each match it either creates a row in a new DataTable or updates
''' the row already kept for that PC and CodEP. An entry counts as a percentage when its PercSic is
''' filled and as a unit price otherwise. The finished table and several parameters, taken from
''' Report_Prezziario, EntryEditForm, MainForm2 and a computed grand total, drive a local RDLC
''' report; any exception is shown to the user, logged and reported.
''' </summary>
Public Class ReportViewerForm5

    ''' <summary>
    ''' Runs on the form's own Load event, so the report is built each time the form is loaded.
    ''' Everything runs inside one Try block: a failure anywhere, including a bad year text, a
    ''' missing column or an unparsable price, ends in the Catch and leaves the viewer without a
    ''' refresh.
    ''' </summary>
    Public Sub GenerateReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim DTXReportNS As DataTable
            Dim PC As Integer
            Dim ImportoCat As Double, ImportoPerc As Double

            ' Report_Prezziario is shown and then hidden, which makes it load while keeping it off
            ' screen. Its combo boxes and text boxes are read further down as report parameters.
            AppContext.Forms.Report_Prezziario.Show()
            AppContext.Forms.Report_Prezziario.Visible = False
            AppContext.Forms.Report_Prezziario.Activate()
            AppContext.Forms.EntryEditForm.Visible = False
            '-----------------------------------------------------

            'CREA DATATABLE COPIA
            DTXReportNS = New DataTable

            'AGGIUNGE COLONNE CON STESSO NOME DI DsrReportNonSuddiviso
            For nColonna As Integer = 0 To AppContext.Forms.Ricerca_Voce.DsrReportNonSuddiviso.Columns.Count - 1
                ' The copied columns are added by name only, so each one holds text. Later code
                ' relies on several of them (CodEP, CodiceAnalisi, Tariffa, Descrizione,
                ' CodSottoart, lst) existing in the Ricerca_Voce grid.
                DTXReportNS.Columns.Add(AppContext.Forms.Ricerca_Voce.DsrReportNonSuddiviso.Columns(nColonna).Name)
            Next
            'IDENTIFICA ALCUNI CAMPI CHE SONO DIVERSI
            For nColonna As Integer = 0 To AppContext.Forms.Ricerca_Voce.DsrReportNonSuddiviso.Columns.Count - 1
                DTXReportNS.Columns(nColonna).ColumnName = AppContext.Forms.Ricerca_Voce.DsrReportNonSuddiviso.Columns(nColonna).Name
            Next

            'NOME EP
            Dim CodEP As String = String.Empty
            'DESCRIZIONE
            Dim Descrizione As String = String.Empty
            'CODICE SOTTOARTICOLO
            Dim Codice As String = String.Empty
            ' Running count of EP matches across both search loops and all MainTable rows. It is
            ' never reset, so the third match overall writes 3 into the CodiceAnalisi of the row
            ' it creates.
            Dim TotPerc As Integer = 0
            'PERCENTUALE DI SICUREZZA
            Dim PercSic As Double
            ImportoPerc = 0
            ImportoCat = 0
            'Numero colonne dTabella
            Dim NCol As Integer = AppContext.Forms.Ricerca_Voce.DsrReportNonSuddiviso.Columns.Count + 1

            'COLONNA "Ordine"
            DTXReportNS.Columns.Add("Ordine").DefaultValue = 1
            'COLONNA QuantitaRipetuta che dovrà memorizzare il numero di ripetizioni per quantità
            DTXReportNS.Columns.Add("QuantitaRipetuta")
            ' The amount columns are typed Double with a default of 0. Because of this, the
            ' additions made to Importo and QuantitaRipetuta on a freshly created row start from
            ' zero instead of from DBNull.
            DTXReportNS.Columns("QuantitaRipetuta").DataType = System.Type.GetType("System.Double")
            DTXReportNS.Columns("QuantitaRipetuta").DefaultValue = 0
            DTXReportNS.Columns.Add("Importo")
            DTXReportNS.Columns("Importo").DataType = System.Type.GetType("System.Double")
            DTXReportNS.Columns("Importo").DefaultValue = 0
            DTXReportNS.Columns.Add("ImportoCat")
            DTXReportNS.Columns("ImportoCat").DataType = System.Type.GetType("System.Double")
            DTXReportNS.Columns("ImportoCat").DefaultValue = 0
            ' Extra Double column, filled only for newly created price rows in the first search
            ' loop, as quantity total times unit price.
            DTXReportNS.Columns.Add(StringDecoder.Decode(-413593704))
            DTXReportNS.Columns(StringDecoder.Decode(-413593704)).DataType = System.Type.GetType("System.Double")
            DTXReportNS.Columns(StringDecoder.Decode(-413593704)).DefaultValue = 0
            DTXReportNS.Columns.Add("ImportoPerc")
            DTXReportNS.Columns("ImportoPerc").DataType = System.Type.GetType("System.Double")
            DTXReportNS.Columns("ImportoPerc").DefaultValue = 0
            ' PC is added without a type, so it is a text column; its default is set to TotOre
            ' further down.
            DTXReportNS.Columns.Add("PC")
            DTXReportNS.Columns.Add("Data")
            DTXReportNS.Columns("Data").DataType = System.Type.GetType("System.DateTime")
            ' Takes the part of the combo text before the first "-", then the part after the first
            ' "." in that, and converts it to Integer. For example "A.3-B" gives "A.3", then "3",
            ' then 3. Text without a "." or with a non-numeric part throws, and control goes to
            ' the Catch.
            Dim TotOre As Integer = AppContext.Forms.EntryEditForm.YearComboBox.Text.Split("-")(0).Split(".")(1)
            'PREZZO
            Dim Prezzo As Double = 0
            ' New report rows default their PC to the selected number. Every row that is actually
            ' created copies PC from a MainTable row that already equals TotOre.
            DTXReportNS.Columns("PC").DefaultValue = TotOre

            ' Only MainTable rows of the selected PC drive the report, so every row in DTXReportNS
            ' shares one PC value. As a result, the (PC, CodEP) lookup below in practice keys on
            ' CodEP alone.
            For Each NSRow As DataRow In GridEditorForm.MainTable.Rows
                ' For the current MainTable row, first search the Ricerca_Voce grid rows (read
                ' through Cells) for EP entries with the same CodEP.
                If NSRow("PC") = TotOre Then
                    'FRA LE ANALISI
                    For Each ASRow As Object In AppContext.Forms.Ricerca_Voce.DsrReportNonSuddiviso.Rows
                        'CARICARE VARIABILI...
                        If ASRow.Cells("CodiceAnalisi").Value = "EP" AndAlso ASRow.Cells("CodEP").Value = NSRow("CodEP") Then
                            'TARIFFA
                            CodEP = ASRow.Cells("Tariffa").Value
                            'CODICE SOTTOARTICOLO
                            Codice = ASRow.Cells("CodSottoart").Value
                            'DESCRIZIONE EP
                            Descrizione = ASRow.Cells("Descrizione").Value
                            ' Tariffa, CodSottoart and Descrizione are stored in outer variables,
                            ' so a row created below uses the values of the latest match.
                            TotPerc = TotPerc + 1

                            'PERCENTUALE DI SICUREZZA
                            If ASRow.Cells("PercSic").Value <> String.Empty Then
                                PercSic = ASRow.Cells("PercSic").Value
                                ' With a safety percentage set, the unit price is the text before
                                ' " €". For example "120 €" becomes "120", which is converted to
                                ' Double.
                                ImportoPerc = Split(ASRow.Cells("PrezzoEP_Passivo").Value, " €")(0)
                            Else
                                ' When PrezzoEP_Passivo is exactly " €", ImportoPerc keeps the
                                ' value from the previous match. In this non-numeric branch
                                ' PercSic is reset to 0, as the item is a price.
                                If Not IsNumeric(ASRow.Cells("PrezzoEP_Passivo").Value) Then
                                    PercSic = 0
                                    If ASRow.Cells("PrezzoEP_Passivo").Value <> " €" Then
                                        ' Text that is not numeric has its " €" suffix removed and
                                        ' is trimmed before conversion. A value that is still not
                                        ' a number after this throws into the Catch.
                                        ImportoPerc = Trim(Replace(ASRow.Cells("PrezzoEP_Passivo").Value, " €", String.Empty))
                                    End If
                                Else
                                    PercSic = 0
                                    ' A plain numeric price is taken as it stands.
                                    ImportoPerc = ASRow.Cells("PrezzoEP_Passivo").Value
                                End If
                            End If
                            'GESTIONE LISTINO
                            If ASRow.Cells("lst").Value Then PC = 1 Else PC = 0

                            ' Becomes True when a report row for this PC and CodEP already exists,
                            ' despite its name. When it stays False, a new row is added. This
                            ' keeps at most one report row per pair, because rows are added only
                            ' when none matched.
                            Dim NUOVO As Boolean = False

                            'SE LA CATEGORIA E LA TARIFFA ESISTONO GIà...

                            For Each DTXReportNSRow As DataRow In DTXReportNS.Rows
                                ' An existing row is updated in place instead of duplicated. PC is
                                ' compared against the text column, using late-bound comparison
                                ' between the two row values.
                                If DTXReportNSRow("PC") = NSRow("PC") And DTXReportNSRow("CodEP") = NSRow("CodEP") Then
                                    NUOVO = True
                                    '---------CONTROLLO PREZZI
                                    If PercSic <> 0 Then
                                        ' Percentage case: adds quantity × PercSic / 100 to the
                                        ' running Importo. For example a quantity of 50 at 10%
                                        ' adds 5.
                                        DTXReportNSRow("Importo") = DTXReportNSRow("Importo") + ((Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100)
                                        ' ImportoCat holds only the latest contribution, and
                                        ' QuantitaRipetuta is pinned to 1. This way the final
                                        ' total counts Importo once.
                                        DTXReportNSRow("ImportoCat") = (Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100
                                        DTXReportNSRow("QuantitaRipetuta") = 1
                                        ImportoCat = 0
                                        For Each CatRow As DataRow In GridEditorForm.MainTable.Rows
                                            ' Sums the quantities of the same CodEP in
                                            ' lower-numbered PC rows of MainTable. For example, PC
                                            ' 1 with 4 and PC 2 with 6, while TotOre is 3, gives
                                            ' 10, which becomes 1 at 10%.
                                            If CatRow("CodEP") = DTXReportNSRow("CodEP") And CatRow("PC") < DTXReportNSRow("PC") Then
                                                ImportoCat = ImportoCat + (CatRow("NumeroFaseTariffa") * PercSic) / 100
                                            End If
                                        Next
                                        ' ImportoPerc here holds the earlier-category amount and
                                        ' not the unit price kept in the variable of the same
                                        ' name.
                                        DTXReportNSRow("ImportoPerc") = ImportoCat
                                    Else
                                        ' Price case: quantities add up across matches. For
                                        ' example, a row created with 5 that meets another
                                        ' MainTable row with quantity 3 becomes 8.
                                        DTXReportNSRow("QuantitaRipetuta") = DTXReportNSRow("QuantitaRipetuta") + Convert.ToDouble(NSRow("NumeroFaseTariffa"))
                                        ' The unit price is overwritten with the latest match's
                                        ' price instead of being summed.
                                        DTXReportNSRow("Importo") = ImportoPerc
                                        ImportoCat = 0
                                        For Each CatRow As DataRow In GridEditorForm.MainTable.Rows
                                            If CatRow("CodEP") = DTXReportNSRow("CodEP") And CatRow("PC") < DTXReportNSRow("PC") Then
                                                ' Price case sums raw quantities of earlier
                                                ' categories, with no percentage applied.
                                                ImportoCat = ImportoCat + CatRow("NumeroFaseTariffa")
                                            End If
                                        Next
                                        DTXReportNSRow("ImportoPerc") = ImportoCat
                                    End If
                                End If
                            Next
                            'SE NON ESISTE AGGIUNGO UNA RIGA
                            If NUOVO = False Then
                                Dim newRow As DataRow
                                newRow = DTXReportNS.NewRow()
                                ' Row keys come from the MainTable row, while descriptive fields
                                ' come from the matched EP entry.
                                newRow.Item("PC") = NSRow("PC")
                                newRow.Item("Data") = NSRow("Data")
                                newRow.Item("CodEP") = NSRow("CodEP")
                                ' Stores the running match count, not the grid's CodiceAnalisi
                                ' value.
                                newRow.Item("CodiceAnalisi") = TotPerc
                                ' Keeps only the part of the Tariffa before the first "-". For
                                ' example "A01-02" gives "A01", and a value with no "-" is kept
                                ' whole.
                                newRow.Item("Tariffa") = Split(CodEP, "-")(0)
                                newRow.Item("Descrizione") = Descrizione
                                newRow.Item("CodSottoart") = Codice
                                'SE PERCENTUALE DI SICUREZZA DIVERSA DA ZERO ALLORA IMPORTO è UNA PERCENTUALE ALTRIMENTI UN PREZZO
                                If PercSic <> 0 Then
                                    ' The new row's Importo starts at its default 0, so this
                                    ' equals the single percentage contribution.
                                    newRow.Item("Importo") = newRow.Item("Importo") + ((Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100)
                                    newRow.Item("ImportoCat") = (Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100
                                    newRow.Item("QuantitaRipetuta") = 1
                                    For Each ASRow1 As DataRow In GridEditorForm.MainTable.Rows
                                        If ASRow1("CodEP") = newRow.Item("CodEP") And ASRow1("PC") = newRow.Item("PC") Then
                                            Prezzo = Prezzo + ASRow1("NumeroFaseTariffa")
                                        End If
                                    Next
                                    Prezzo = 0
                                    ' lst receives the 1 or 0 worked out from the grid's lst flag.
                                    newRow.Item("lst") = PC
                                    ImportoCat = 0
                                    For Each CatRow1 As DataRow In GridEditorForm.MainTable.Rows
                                        If CatRow1("CodEP") = newRow.Item("CodEP") And CatRow1("PC") < newRow.Item("PC") Then
                                            ImportoCat = ImportoCat + (CatRow1("NumeroFaseTariffa") * PercSic) / 100
                                        End If
                                    Next
                                    ' The percentage branch applies PercSic to the
                                    ' earlier-category quantities, the same as the update path.
                                    newRow.Item("ImportoPerc") = ImportoCat
                                Else
                                    ' For a price entry, Importo and ImportoCat both start as the
                                    ' unit price, and the quantity comes from this MainTable row.
                                    newRow.Item("Importo") = ImportoPerc
                                    newRow.Item("ImportoCat") = ImportoPerc
                                    newRow.Item("QuantitaRipetuta") = Convert.ToDouble(NSRow("NumeroFaseTariffa"))
                                    ' Sums every MainTable quantity for this CodEP in the current
                                    ' PC, including rows not yet visited by the outer loop.
                                    For Each ASRow1 As DataRow In GridEditorForm.MainTable.Rows
                                        If ASRow1("CodEP") = newRow.Item("CodEP") And ASRow1("PC") = newRow.Item("PC") Then
                                            Prezzo = Prezzo + ASRow1("NumeroFaseTariffa")
                                        End If
                                    Next
                                    ' Line amount = total quantity × unit price. For example,
                                    ' quantities 3 and 2 at 10 give 50.
                                    newRow.Item(StringDecoder.Decode(-413593704)) = Prezzo * ImportoPerc
                                    ' Prezzo is reset so the next new row starts its sum from
                                    ' zero.
                                    Prezzo = 0
                                    newRow.Item("lst") = PC
                                    '----- DEVO CONTROLLARE TUTTE LE CATEGORIE
                                    ImportoCat = 0
                                    For Each CatRow1 As DataRow In GridEditorForm.MainTable.Rows
                                        If CatRow1("CodEP") = newRow.Item("CodEP") And CatRow1("PC") < newRow.Item("PC") Then
                                            ' Earlier-category quantities are summed raw for price
                                            ' rows.
                                            ImportoCat = ImportoCat + CatRow1("NumeroFaseTariffa")
                                        End If
                                    Next
                                    newRow.Item("ImportoPerc") = ImportoCat
                                End If
                                ' The row is added only after all fields are set; the later loops
                                ' see it as an existing row.
                                DTXReportNS.Rows.Add(newRow)
                            End If
                        End If
                    Next
                    'FRA LE VOCI
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        ' Second search, over GridEditorForm.ChangeTable, for the same MainTable
                        ' row. A match here finds any row the first loop created for the same
                        ' CodEP and updates it instead of adding another.
                        For Each ASRow As Object In GridEditorForm.ChangeTable.Rows
                            'CARICARE VARIABILI...
                            If ASRow.Item("CodiceAnalisi") = "EP" AndAlso ASRow.Item("CodEP") = NSRow("CodEP") Then
                                'TARIFFA
                                CodEP = ASRow.Item("Tariffa")
                                'CODICE SOTTOARTICOLO
                                Codice = ASRow.Item("CodSottoart")
                                'DESCRIZIONE EP
                                Descrizione = ASRow.Item("Descrizione")
                                ' Same loading and price parsing as the first loop, but values are
                                ' read through DataRow items instead of grid cells.
                                TotPerc = TotPerc + 1
                                'PERCENTUALE DI SICUREZZA
                                If ASRow("PercSic") <> String.Empty Then
                                    PercSic = ASRow("PercSic")
                                    ImportoPerc = Split(ASRow("PrezzoEP_Passivo"), " €")(0)
                                Else
                                    If Not IsNumeric(ASRow("PrezzoEP_Passivo")) Then
                                        PercSic = 0
                                        If ASRow("PrezzoEP_Passivo") <> " €" Then
                                            ImportoPerc = Trim(Replace(ASRow("PrezzoEP_Passivo"), " €", String.Empty))
                                        End If
                                    Else
                                        PercSic = 0
                                        ImportoPerc = ASRow("PrezzoEP_Passivo")
                                    End If
                                End If
                                'GESTIONE LISTINO
                                If ASRow.Item("lst") = True Then PC = 1 Else PC = 0
                                ' Same found/not-found flag as in the first loop, scoped to this
                                ' ChangeTable match.
                                Dim NUOVO As Boolean = False
                                'SE LA CATEGORIA E LA TARIFFA ESISTONO GIà...
                                For Each DTXReportNSRow As DataRow In DTXReportNS.Rows
                                    ' The update rules here differ from the first loop: the
                                    ' earlier-category sum is computed once, before the
                                    ' percentage/price choice, and is used by both branches.
                                    If DTXReportNSRow("PC") = NSRow("PC") And DTXReportNSRow("CodEP") = NSRow("CodEP") Then
                                        NUOVO = True
                                        ' Raw sum of NumeroFaseTariffa for this CodEP in lower PC
                                        ' rows; no PercSic is applied on this path.
                                        ImportoCat = 0
                                        For Each ASRow1 As DataRow In GridEditorForm.MainTable.Rows
                                            If ASRow1("CodEP") = DTXReportNSRow("CodEP") And ASRow1("PC") < DTXReportNSRow("PC") Then
                                                ImportoCat = ImportoCat + ASRow1("NumeroFaseTariffa")
                                            End If
                                        Next
                                        '---------CONTROLLO PREZZI se percsic <> 0 allora importo sarà una percentuale
                                        If PercSic <> 0 Then
                                            ' Percentage case: Importo is replaced by the
                                            ' earlier-category sum plus this contribution, not
                                            ' added to the previous Importo.
                                            DTXReportNSRow("Importo") = ImportoCat + ((Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100)
                                            DTXReportNSRow("ImportoCat") = (Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100
                                            DTXReportNSRow("QuantitaRipetuta") = 1
                                        Else
                                            'ALTRIMENTI IMPORTO SARà UN PREZZO
                                            DTXReportNSRow("QuantitaRipetuta") = ImportoCat + Convert.ToDouble(NSRow("NumeroFaseTariffa"))
                                            ' Price case: QuantitaRipetuta becomes the
                                            ' earlier-category sum plus this quantity, and Importo
                                            ' becomes the latest unit price.
                                            DTXReportNSRow("Importo") = ImportoPerc
                                        End If
                                        ' Both branches store the raw earlier-category sum in
                                        ' ImportoPerc.
                                        DTXReportNSRow("ImportoPerc") = ImportoCat
                                    End If
                                Next
                                'SE NON ESISTE AGGIUNGO UNA RIGA
                                If NUOVO = False Then
                                    Dim newRow As DataRow
                                    newRow = DTXReportNS.NewRow()
                                    newRow.Item("PC") = NSRow("PC")
                                    newRow.Item("Data") = NSRow("Data")
                                    newRow.Item("CodEP") = NSRow("CodEP")
                                    ' Stores the running match count, as in the first loop.
                                    newRow.Item("CodiceAnalisi") = TotPerc
                                    ' Unlike the first loop, Tariffa gets a fixed decoded text
                                    ' instead of part of the matched entry's Tariffa.
                                    newRow.Item("Tariffa") = StringDecoder.Decode(-413656237)
                                    newRow.Item("Descrizione") = Descrizione
                                    newRow.Item("CodSottoart") = Codice
                                    'SE PERCENTUALE DI SICUREZZA DIVERSA DA ZERO ALLORA IMPORTO è UNA PERCENTUALE ALTRIMENTI UN PREZZO
                                    If PercSic <> 0 Then
                                        newRow.Item("Importo") = newRow.Item("Importo") + ((Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100)
                                        newRow.Item("ImportoCat") = (Convert.ToDouble(NSRow("NumeroFaseTariffa")) * PercSic) / 100
                                        newRow.Item("QuantitaRipetuta") = 1
                                        ' Percentage rows from this loop fill the same fields as
                                        ' in the first loop, apart from the line-amount column,
                                        ' which keeps its default 0.
                                        newRow.Item("lst") = PC
                                        ImportoCat = 0
                                        For Each CatRow As DataRow In GridEditorForm.MainTable.Rows
                                            If CatRow("CodEP") = newRow.Item("CodEP") And CatRow("PC") < newRow.Item("PC") Then
                                                ImportoCat = ImportoCat + (CatRow("NumeroFaseTariffa") * PercSic) / 100
                                            End If
                                        Next
                                        newRow.Item("ImportoPerc") = ImportoCat
                                    Else
                                        newRow.Item("Importo") = ImportoPerc
                                        newRow.Item("QuantitaRipetuta") = Convert.ToDouble(NSRow("NumeroFaseTariffa"))
                                        newRow.Item("ImportoCat") = ImportoPerc
                                        newRow.Item("lst") = PC
                                        ImportoCat = 0
                                        For Each CatRow As DataRow In GridEditorForm.MainTable.Rows
                                            If CatRow("CodEP") = newRow.Item("CodEP") And CatRow("PC") < newRow.Item("PC") Then
                                                ImportoCat = ImportoCat + CatRow("NumeroFaseTariffa")
                                            End If
                                        Next
                                        newRow.Item("ImportoPerc") = ImportoCat
                                    End If
                                    ' Added only when no row for this PC and CodEP existed yet.
                                    DTXReportNS.Rows.Add(newRow)
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            ' Grand total across all report rows.
            Dim ImportoTotNonSuddiviso As Double = 0
            For Each ImportorigaNonSuddiviso As Object In DTXReportNS.Rows
                ' Each row contributes Importo × QuantitaRipetuta. For example, a price row at 10
                ' with quantity 3 adds 30, and a percentage row adds its Importo once because its
                ' quantity is 1.
                ImportoTotNonSuddiviso = ImportoTotNonSuddiviso + (ImportorigaNonSuddiviso("Importo") * ImportorigaNonSuddiviso("QuantitaRipetuta"))
            Next
            '---------------------------------------------
            Dim DSRPrezziarioNonSuddiviso As New Microsoft.Reporting.WinForms.ReportDataSource("VFP_Ret_AnaliticheDataSet", DTXReportNS)

            '--Svuoto report precedente
            Me.ReportViewer.LocalReport.DataSources.Clear()
            ' Relative path, resolved from the process's current directory. The data source name
            ' given above must match the dataset name the RDLC file expects.
            Me.ReportViewer.LocalReport.ReportPath = "Reporting\ReportPrezziarioNonSuddiviso.rdlc"
            Me.ReportViewer.LocalReport.DataSources.Add(DSRPrezziarioNonSuddiviso)
            ' External images are enabled so the report can load the logo from the PathLogo URI.
            Me.ReportViewer.LocalReport.EnableExternalImages = True
            If MainForm2.RecordLocation <> String.Empty Then
                ' RecordLocation is turned into an absolute URI, for example a local file path
                ' becomes a file URI. A relative or malformed path throws into the Catch.
                Dim NomeDocumentoSfondo As New System.Uri(MainForm2.RecordLocation)
                Dim PathDocumento As String = NomeDocumentoSfondo.AbsoluteUri
                Dim ParamPathDocumento As New Microsoft.Reporting.WinForms.ReportParameter("PathLogo", PathDocumento)
                Me.ReportViewer.LocalReport.SetParameters(ParamPathDocumento)

            End If
            ' Report title, year, tariff and date parameters are copied as text from the hidden
            ' Report_Prezziario form and from EntryEditForm.
            Dim ParamPrezziarioTitolo As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("TitoloPrezziario", AppContext.Forms.Report_Prezziario.cmb_prezziario.Text)
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziarioTitolo)
            Dim ParamPrezziarioTitolo1 As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("AnnoPrezziario", AppContext.Forms.Report_Prezziario.dtmTariffa.Text)
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziarioTitolo1)
            Dim ParamPrezziarioData As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("TariffaReporN", AppContext.Forms.Report_Prezziario.cmb_tariffe.Text)
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziarioData)
            ' The date is passed as text through CStr, so its format follows the current culture.
            Dim ParamPrezziarioData1 As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("DataReport", CStr(EntryEditForm._selectedDate))
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziarioData1)
            Dim ParamPrezziarioTotNS As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("TotNonSuddiviso", AppContext.Forms.EntryEditForm.PreviewLabel.Text)
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziarioTotNS)
            ' The computed grand total is passed as text next to the preview label's own total.
            Dim ParamPrezziarioTotF As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("TotFinale", CStr(ImportoTotNonSuddiviso))
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziarioTotF)

            ' DescDescrizione is set again for each DetailTable row, so the value from the last
            ' row is the one the report keeps. With no rows it is never set here.
            For Each row As Object In MainForm2.DetailTable.Rows

                Dim ParamPrezziario1Desc As Microsoft.Reporting.WinForms.ReportParameter
                ' DescDescrizione is passed to the report as text.
                ParamPrezziario1Desc = New Microsoft.Reporting.WinForms.ReportParameter("DescDescrizione", CStr(row("DescDescrizione")))
                ' The extra description parameters are set only when their text boxes have text,
                ' so an empty box leaves any earlier value in place.
                Me.ReportViewer.LocalReport.SetParameters(ParamPrezziario1Desc)
                If AppContext.Forms.Report_Prezziario.txtTestoDescrizione.Text <> String.Empty Then
                    Dim ParamPrezziario2Desc As Microsoft.Reporting.WinForms.ReportParameter
                    ParamPrezziario2Desc = New Microsoft.Reporting.WinForms.ReportParameter("DescDescrizione2", AppContext.Forms.Report_Prezziario.txtTestoDescrizione.Text)
                    Me.ReportViewer.LocalReport.SetParameters(ParamPrezziario2Desc)
                End If
                If AppContext.Forms.Report_Prezziario.txtDescrizioneTec.Text <> String.Empty Then
                    Dim ParamPrezziario3Desc As Microsoft.Reporting.WinForms.ReportParameter
                    ParamPrezziario3Desc = New Microsoft.Reporting.WinForms.ReportParameter("DescDescrizione3", AppContext.Forms.Report_Prezziario.txtDescrizioneTec.Text)
                    Me.ReportViewer.LocalReport.SetParameters(ParamPrezziario3Desc)
                End If
            Next


            Dim ParamPrezziario4Desc As Microsoft.Reporting.WinForms.ReportParameter
            ' AnnoCorrente receives the number parsed from the year combo box, as text.
            ParamPrezziario4Desc = New Microsoft.Reporting.WinForms.ReportParameter("AnnoCorrente", CStr(TotOre))
            Me.ReportViewer.LocalReport.SetParameters(ParamPrezziario4Desc)


            ' Renders the report with the data source and all parameters set above.
            Me.ReportViewer.RefreshReport()
        Catch ex As Exception
            ' The same decoded message is shown to the user and also starts the log text.
            MessageBox.Show(StringDecoder.Decode(-413656519))
            Dim errore As String = StringDecoder.Decode(-413656519) & StringDecoder.Decode(-413578877) & Me.Name
            ' The error text, ending with the form's name, is written to the activation log and
            ' also passed to ErrorLogger.
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.ReportError(errore, True)
        End Try
    End Sub

End Class
