''' <summary>
''' Loads a duct-takeoff report when the form opens. It builds an in-memory table whose columns copy
''' those of DGVComputoCanalizzazioni and adds typed numeric columns. For every MainTable row dated
''' inside the range chosen on EntryEditForm, it finds matching grid rows, then ChangeTable rows,
''' and merges them into one output row per (TipoPrezzoItem, Prezz) key. It then sums a total and
''' binds the table to ReportViewer1's local report. Header values taken from other forms are passed
''' as report parameters. Any exception is caught, shown and logged, and the viewer is left
''' unrendered.
''' </summary>
Public NotInheritable Class ReportForm14

    ''' <summary>
    ''' Runs on the form's Load event. All state it reads lives on other forms and on the shared
    ''' tables of GridEditorForm and MainForm2, so those must already be populated before this form
    ''' is opened.
    ''' </summary>
    Sub BuildReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Show creates FormComputoCanalizzazioni so its text boxes can be read for the report
            ' parameters further down. Setting Visible to False right after keeps it from staying
            ' on screen.
            AppContext.Forms.FormComputoCanalizzazioni.Show()
            AppContext.Forms.FormComputoCanalizzazioni.Visible = False
            AppContext.Forms.FormComputoCanalizzazioni.Activate()
            ' EntryEditForm is only hidden, not closed, because its two combo boxes are still read
            ' for the date range below.
            AppContext.Forms.EntryEditForm.Visible = False


            ' DTStampa is the report's dataset. Its rows are unique per (TipoPrezzoItem,
            ' PrezzLine), because a row is only added after a scan finds no existing row with that
            ' key.
            Dim DTStampa As New DataTable

            ' Columns added by name alone are String columns. The grid must supply columns named
            ' GLB.PrezzLine, GLB.NumeroRiga, GLB.CodLIste, GLB.DescrizPrezz, GLB.UmLine and
            ' GLB.Materiale, otherwise the assignments to new rows throw and the Catch ends the
            ' report.
            For colonne As Integer = 0 To AppContext.Forms.FormSMXProgetti.DGVComputoCanalizzazioni.Columns.Count - 1
                DTStampa.Columns.Add(AppContext.Forms.FormSMXProgetti.DGVComputoCanalizzazioni.Columns(colonne).Name)

            Next

            For colonne As Integer = 0 To AppContext.Forms.FormSMXProgetti.DGVComputoCanalizzazioni.Columns.Count - 1
                DTStampa.Columns(colonne).ColumnName = AppContext.Forms.FormSMXProgetti.DGVComputoCanalizzazioni.Columns(colonne).Name
            Next

            ' These working values are declared outside all loops and are not reset per match, so
            ' a field that a later match does not assign keeps the value from the previous match.
            Dim codline As String = String.Empty
            Dim desLine As String = String.Empty
            Dim UMline As String = String.Empty
            Dim Top122 As Integer = 0
            Dim Increment As Double = 0
            Dim ValoreTotale As Double = 0

            Dim NumeroVoci As Integer = AppContext.Forms.FormSMXProgetti.DGVComputoCanalizzazioni.Columns.Count + 1
            ' Every new row gets 1 in this column. The column is untyped, so the value is stored
            ' as text.
            DTStampa.Columns.Add(GLB.NumOrd).DefaultValue = 1
            ' The numeric columns take the type named by GLB.TipoDoub and default to 0. That
            ' default lets code below add to a freshly created row without hitting DBNull.
            DTStampa.Columns.Add(GLB.SumQT)
            DTStampa.Columns.Item(GLB.SumQT).DataType = System.Type.GetType(GLB.TipoDoub)
            DTStampa.Columns.Item(GLB.SumQT).DefaultValue = 0

            DTStampa.Columns.Add(GLB.ItmsIT)
            DTStampa.Columns.Item(GLB.ItmsIT).DataType = System.Type.GetType(GLB.TipoDoub)
            DTStampa.Columns.Item(GLB.ItmsIT).DefaultValue = 0

            DTStampa.Columns.Add(GLB.ItmsQT)
            DTStampa.Columns.Item(GLB.ItmsQT).DataType = System.Type.GetType(GLB.TipoDoub)
            DTStampa.Columns.Item(GLB.ItmsQT).DefaultValue = 0

            DTStampa.Columns.Add(GLB.Material)
            DTStampa.Columns.Item(GLB.Material).DataType = System.Type.GetType(GLB.TipoDoub)
            DTStampa.Columns.Item(GLB.Material).DefaultValue = 0

            DTStampa.Columns.Add(GLB.SumIT)
            DTStampa.Columns.Item(GLB.SumIT).DataType = System.Type.GetType(GLB.TipoDoub)
            DTStampa.Columns.Item(GLB.SumIT).DefaultValue = 0

            ' TipoPrezzoItem stays untyped; its values are copied from MainTable and compared with
            ' MainTable values later.
            DTStampa.Columns.Add(GLB.TipoPrezzoItem)

            DTStampa.Columns.Add(GLB.DataPrezzo)
            DTStampa.Columns.Item(GLB.DataPrezzo).DataType = System.Type.GetType(GLB.TipoDatetime)

            ' Combo text is converted implicitly to Date. Text that is not a valid date throws,
            ' which is handled by the Catch. The child combo gives the start of the range and the
            ' parent combo gives the end.
            Dim datada As Date = AppContext.Forms.EntryEditForm.GetChildComboBox.Text
            Dim dataa As Date = AppContext.Forms.EntryEditForm.GetParentComboBox.Text

            'PARTE RIGHE DI COMPUTO
            Dim SommaItem As Double = 0
            ' Each MainTable row is a measurement. Only rows whose date passes the check below
            ' contribute quantities to the output.
            For Each riga122 As DataRow In GridEditorForm.MainTable.Rows

                ' The range is inclusive at both ends. If the start date is later than the end
                ' date, no row matches, the table stays empty and the total is 0.
                If riga122.Item(GLB.DataPrezzo) >= datada And riga122.Item(GLB.DataPrezzo) <= dataa Then


                    For Each riga2 In AppContext.Forms.FormSMXProgetti.DGVComputoCanalizzazioni.Rows

                        ' A grid row matches when its Terzo cell equals GLB.Terzo_Val and its
                        ' price code equals this measurement's Prezz. AndAlso skips the second
                        ' comparison when the first fails.
                        If riga2.Cells(GLB.Terzo).Value = GLB.Terzo_Val AndAlso riga2.Cells(GLB.PrezzLine).Value = riga122.Item(GLB.Prezz) Then


                            codline = riga2.Cells(GLB.CodLIste).Value
                            UMline = riga2.Cells(GLB.UmLine).Value
                            desLine = riga2.Cells(GLB.DescrizPrezz).Value
                            ' Top122 counts every match across the whole run and becomes the row
                            ' number of newly created rows. Matches that merge into an existing
                            ' row still consume a number, so numbering can have gaps.
                            Top122 = Top122 + 1


                            ' A non-empty Quantita_Per_Misurazioni is treated as a percentage
                            ' surcharge. The unit value is then the Importo text before the first
                            ' GLB.Simbolo, converted to Double with current-culture rules.
                            If riga2.Cells(GLB.Quantita_Per_Misurazioni).Value <> String.Empty Then
                                Increment = riga2.Cells(GLB.Quantita_Per_Misurazioni).Value
                                ValoreTotale = Split(riga2.Cells(GLB.Importo).Value, GLB.Simbolo)(0)

                            Else
                                Increment = 0
                                ' Non-numeric Importo has GLB.Euro removed and is trimmed. If
                                ' Importo is exactly GLB.Simbolo, ValoreTotale is not assigned and
                                ' keeps the previous match's value, or 0 for the first match.
                                If IsNumeric(riga2.Cells(GLB.Importo).Value) = False Then
                                    If riga2.Cells(GLB.Importo).Value <> GLB.Simbolo Then
                                        ValoreTotale = Trim(Replace(riga2.Cells(GLB.Importo).Value, GLB.Euro, String.Empty))
                                    End If

                                Else
                                    Increment = 0
                                    ValoreTotale = riga2.Cells(GLB.Importo).Value

                                End If
                            End If

                            Dim Accum As Integer


                            ' The Materiale cell is converted to Boolean to give a 1/0 flag. A
                            ' value that cannot convert throws into the Catch.
                            If riga2.Cells(GLB.Materiale).Value Then
                                Accum = 1
                            Else
                                Accum = 0
                            End If

                            Dim Presenza122 As Boolean = False

                            ' Linear scan for an output row with the same key; Presenza122 records
                            ' whether one was found.
                            For Each Riga3 As DataRow In DTStampa.Rows

                                If Riga3.Item(GLB.TipoPrezzoItem) = riga122.Item(GLB.TipoPrezzoItem) And Riga3.Item(GLB.PrezzLine) = riga122.Item(GLB.Prezz) Then
                                    'SE SI
                                    Presenza122 = True

                                    ' MAGGIORAZIONE 
                                    If Increment <> 0 Then
                                        ' With a surcharge, ItmsIT accumulates quantity times
                                        ' percent. For example, ToBeComputed 200 and Increment 10
                                        ' add 20. SumQT is pinned to 1, so the final total counts
                                        ' ItmsIT once.
                                        Riga3.Item(GLB.ItmsIT) = Riga3.Item(GLB.ItmsIT) + System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed)) * Increment / 100
                                        Riga3.Item(GLB.SumQT) = 1

                                        Riga3.Item(GLB.Material) = Riga3.Item(GLB.ItmsIT) * Riga3.Item(GLB.SumQT)


                                        ' aggiorna prezzo misurazione
                                        Dim SommaItemset As Double = 0

                                        ' SumIT is recomputed, not accumulated: it sums
                                        ' ToBeComputed over every MainTable row with the same
                                        ' price and a smaller TipoPrezzoItem, ignoring the date
                                        ' range. For example, types 1, 2 and 3 with quantities 5,
                                        ' 7 and 9 give 12 for the type-3 row. Repeated merges
                                        ' therefore yield the same value.
                                        For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                            If Riga1.Item(GLB.Prezz) = Riga3.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < Riga3.Item(GLB.TipoPrezzoItem) Then
                                                SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                            End If
                                        Next

                                        Riga3.Item(GLB.SumIT) = SommaItemset


                                    Else
                                        '' aggiorna prezzo misurazione
                                        Riga3.Item(GLB.SumQT) = Riga3.Item(GLB.SumQT) + System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed))
                                        Dim SommaItemset As Double = 0

                                        For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                            If Riga1.Item(GLB.Prezz) = Riga3.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < Riga3.Item(GLB.TipoPrezzoItem) Then
                                                SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                            End If
                                        Next
                                        Riga3.Item(GLB.SumIT) = SommaItemset
                                    End If

                                End If
                            Next

                            ' No row with this key exists yet, so a new one is built from the
                            ' measurement and the matched grid row.
                            If Presenza122 = False Then
                                '2)	SE NO 
                                Dim nuovaRiga As DataRow = DTStampa.NewRow

                                nuovaRiga.Item(GLB.TipoPrezzoItem) = riga122.Item(GLB.TipoPrezzoItem)
                                nuovaRiga.Item(GLB.DataPrezzo) = riga122.Item(GLB.DataPrezzo)
                                nuovaRiga.Item(GLB.PrezzLine) = riga122.Item(GLB.Prezz)
                                nuovaRiga.Item(GLB.NumeroRiga) = Top122
                                ' Only the text before the first GLB.Trattino of the grid code is
                                ' kept.
                                nuovaRiga.Item(GLB.CodLIste) = Split(codline, GLB.Trattino)(0)
                                nuovaRiga.Item(GLB.DescrizPrezz) = desLine
                                nuovaRiga.Item(GLB.UmLine) = UMline


                                If Increment <> 0 Then

                                    ' ItmsIT starts from its default 0, so both ItmsIT and ItmsQT
                                    ' end up equal to quantity times Increment / 100.
                                    nuovaRiga.Item(GLB.ItmsIT) = nuovaRiga.Item(GLB.ItmsIT) + System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed)) * Increment / 100
                                    nuovaRiga.Item(GLB.ItmsQT) = System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed)) * Increment / 100
                                    nuovaRiga.Item(GLB.SumQT) = 1

                                    For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                        If Riga1.Item(GLB.Prezz) = nuovaRiga.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) = nuovaRiga.Item(GLB.TipoPrezzoItem) Then
                                            SommaItem = SommaItem + Riga1.Item(GLB.ToBeComputed)
                                        End If
                                    Next
                                    SommaItem = 0

                                    nuovaRiga.Item(GLB.Materiale) = Accum

                                    '' aggiorna prezzo misurazione
                                    Dim SommaItemset As Double = 0

                                    For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                        If Riga1.Item(GLB.Prezz) = nuovaRiga.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < nuovaRiga.Item(GLB.TipoPrezzoItem) Then
                                            SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                        End If
                                    Next
                                    nuovaRiga.Item(GLB.SumIT) = SommaItemset
                                Else


                                    ' SommaItem totals ToBeComputed over all MainTable rows with
                                    ' the same price and the same type, including rows outside the
                                    ' date range and this row itself.
                                    For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                        If Riga1.Item(GLB.Prezz) = nuovaRiga.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) = nuovaRiga.Item(GLB.TipoPrezzoItem) Then
                                            SommaItem = SommaItem + Riga1.Item(GLB.ToBeComputed)
                                        End If
                                    Next

                                    ' Material is that whole-table quantity times the unit value,
                                    ' while SumQT holds only this measurement's quantity. For
                                    ' example, unit 4 with quantities 3 and 5 gives Material 32
                                    ' and SumQT 3, and SumQT becomes 8 if the second row also
                                    ' matches later.
                                    nuovaRiga.Item(GLB.Material) = SommaItem * ValoreTotale
                                    nuovaRiga.Item(GLB.ItmsIT) = ValoreTotale
                                    nuovaRiga.Item(GLB.SumQT) = System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed))
                                    ' SommaItem lives outside the loops, so it must be zeroed
                                    ' before the next new row sums into it.
                                    SommaItem = 0

                                    nuovaRiga.Item(GLB.Materiale) = Accum

                                    Dim SommaItemset As Double = 0
                                    For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                        If Riga1.Item(GLB.Prezz) = nuovaRiga.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < nuovaRiga.Item(GLB.TipoPrezzoItem) Then
                                            SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                        End If
                                    Next
                                    ' aggiorna prezzo misurazione
                                    nuovaRiga.Item(GLB.SumIT) = SommaItemset
                                End If
                                ' Once added, the row is found by later scans, and further matches
                                ' for this key merge into it.
                                DTStampa.Rows.Add(nuovaRiga)

                            End If
                        End If
                    Next
                    ' ChangeTable is a second source, matched against the same measurement after
                    ' the grid. Its matches can merge into rows created from the grid, because
                    ' both use the same key.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        For Each riga In GridEditorForm.ChangeTable.Rows
                            ' Same match rule as for grid rows, applied to ChangeTable columns.
                            ' The rows are late-bound.
                            If riga.Item(GLB.Terzo) = GLB.Terzo_Val AndAlso riga.Item(GLB.PrezzLine) = riga122.Item(GLB.Prezz) Then


                                codline = riga.Item(GLB.CodLIste)
                                UMline = riga.Item(GLB.UmLine)
                                desLine = riga.Item(GLB.DescrizPrezz)
                                Top122 = Top122 + 1


                                ' Same surcharge and unit-value parsing as for grid rows,
                                ' including keeping the previous ValoreTotale when Importo equals
                                ' GLB.Simbolo.
                                If riga(GLB.Quantita_Per_Misurazioni) <> String.Empty Then
                                    Increment = riga(GLB.Quantita_Per_Misurazioni)
                                    ValoreTotale = Split(riga(GLB.Importo), GLB.Simbolo)(0)
                                Else
                                    Increment = 0
                                    If IsNumeric(riga(GLB.Importo)) = False Then
                                        If riga(GLB.Importo) <> GLB.Simbolo Then
                                            ValoreTotale = Trim(Replace(riga(GLB.Importo), GLB.Euro, String.Empty))
                                        End If

                                    Else
                                        Increment = 0
                                        ValoreTotale = riga(GLB.Importo)

                                    End If
                                End If

                                Dim tinyint As Integer
                                ' Materiale is compared with True to produce the 1/0 flag stored
                                ' on new rows.
                                If riga.Item(GLB.Materiale) = True Then
                                    tinyint = 1
                                Else
                                    tinyint = 0
                                End If

                                Dim Presenza122 As Boolean = False

                                For Each Riga3 As DataRow In DTStampa.Rows


                                    ' Existing rows from either source are matched on the same
                                    ' (TipoPrezzoItem, PrezzLine) key.
                                    If Riga3.Item(GLB.TipoPrezzoItem) = riga122.Item(GLB.TipoPrezzoItem) And Riga3.Item(GLB.PrezzLine) = riga122.Item(GLB.Prezz) Then
                                        'SE SI
                                        Presenza122 = True
                                        ' MAGGIORAZIONE 
                                        If Increment <> 0 Then
                                            ' Unlike the grid branch, this merge also overwrites
                                            ' ItmsQT with this measurement's surcharge amount and
                                            ' leaves Material unchanged.
                                            Riga3.Item(GLB.ItmsIT) = Riga3.Item(GLB.ItmsIT) + System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed)) * Increment / 100
                                            Riga3.Item(GLB.ItmsQT) = System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed)) * Increment / 100
                                            Riga3.Item(GLB.SumQT) = 1
                                            ' aggiorna prezzo misurazione
                                            Dim SommaItemset As Double = 0
                                            For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                                If Riga1.Item(GLB.Prezz) = Riga3.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < Riga3.Item(GLB.TipoPrezzoItem) Then
                                                    SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                                End If
                                            Next
                                            Riga3.Item(GLB.SumIT) = SommaItemset

                                        Else

                                            Riga3.Item(GLB.SumQT) = Riga3.Item(GLB.SumQT) + System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed))
                                            Dim SommaItemset As Double = 0
                                            For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                                If Riga1.Item(GLB.Prezz) = Riga3.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < Riga3.Item(GLB.TipoPrezzoItem) Then
                                                    SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                                End If
                                            Next

                                            ' aggiorna prezzo misurazione
                                            Riga3.Item(GLB.SumIT) = SommaItemset


                                        End If
                                    End If

                                Next

                                ' Rows created from ChangeTable take their code from
                                ' GLB.Capitolettura2 instead of from the matched row.
                                If Presenza122 = False Then

                                    Dim nuovaRiga As DataRow = DTStampa.NewRow

                                    nuovaRiga.Item(GLB.TipoPrezzoItem) = riga122.Item(GLB.TipoPrezzoItem)


                                    nuovaRiga.Item(GLB.DataPrezzo) = riga122.Item(GLB.DataPrezzo)
                                    nuovaRiga.Item(GLB.PrezzLine) = riga122.Item(GLB.Prezz)
                                    nuovaRiga.Item(GLB.NumeroRiga) = Top122
                                    nuovaRiga.Item(GLB.CodLIste) = GLB.Capitolettura2
                                    nuovaRiga.Item(GLB.DescrizPrezz) = desLine
                                    nuovaRiga.Item(GLB.UmLine) = UMline


                                    ' SommaItem is summed once here and used by both branches
                                    ' below.
                                    For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                        If Riga1.Item(GLB.Prezz) = nuovaRiga.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) = nuovaRiga.Item(GLB.TipoPrezzoItem) Then
                                            SommaItem = SommaItem + Riga1.Item(GLB.ToBeComputed)
                                        End If
                                    Next

                                    ' With a surcharge, ItmsIT is the whole-table quantity times
                                    ' percent. For example, SommaItem 50 and Increment 10 give 5.
                                    ' ItmsQT holds the unit value and SumQT is 1.
                                    If Increment <> 0 Then
                                        nuovaRiga.Item(GLB.Material) = SommaItem * ValoreTotale
                                        nuovaRiga.Item(GLB.ItmsIT) = SommaItem * Increment / 100
                                        nuovaRiga.Item(GLB.ItmsQT) = ValoreTotale
                                        nuovaRiga.Item(GLB.SumQT) = 1
                                    Else
                                        ' Without a surcharge, the unit value fills both ItmsIT
                                        ' and ItmsQT, and SumQT takes this measurement's quantity.
                                        nuovaRiga.Item(GLB.Material) = SommaItem * ValoreTotale
                                        nuovaRiga.Item(GLB.ItmsIT) = ValoreTotale
                                        nuovaRiga.Item(GLB.ItmsQT) = ValoreTotale
                                        nuovaRiga.Item(GLB.SumQT) = System.Convert.ToDouble(riga122.Item(GLB.ToBeComputed))
                                    End If

                                    SommaItem = 0

                                    nuovaRiga.Item(GLB.Materiale) = tinyint

                                    Dim SommaItemset As Double = 0
                                    For Each Riga1 As DataRow In GridEditorForm.MainTable.Rows
                                        If Riga1.Item(GLB.Prezz) = nuovaRiga.Item(GLB.PrezzLine) And Riga1.Item(GLB.TipoPrezzoItem) < nuovaRiga.Item(GLB.TipoPrezzoItem) Then
                                            SommaItemset = SommaItemset + Riga1.Item(GLB.ToBeComputed)
                                        End If
                                    Next
                                    ' aggiorna prezzo misurazione
                                    nuovaRiga.Item(GLB.SumIT) = SommaItemset

                                    ' The row is added, so later ChangeTable or grid matches for
                                    ' this key merge into it.
                                    DTStampa.Rows.Add(nuovaRiga)

                                End If

                            End If
                        Next
                    End If

                End If
            Next


            ' The report total is the sum of ItmsIT × SumQT over all output rows. For example,
            ' rows (4, 8) and (5, 1) give 37. Surcharge rows contribute ItmsIT once because SumQT
            ' is 1.
            Dim importo As Double = 0

            For Each riga3 In DTStampa.Rows
                importo = importo + riga3(GLB.ItmsIT) * riga3(GLB.SumQT)
            Next

            Dim dataSource As Microsoft.Reporting.WinForms.ReportDataSource
            ' The name must match the dataset name in the report definition, or the report cannot
            ' find its data.
            dataSource = New Microsoft.Reporting.WinForms.ReportDataSource("dsComputoCanalizzazioni", DTStampa)

            ' Clearing first keeps a second load from binding two data sources.
            Me.ReportViewer1.LocalReport.DataSources.Clear()
            ' The report path is set before any SetParameters call, because parameters are checked
            ' against the loaded definition. A name the report does not declare throws.
            Me.ReportViewer1.LocalReport.ReportPath = GLB.RDStampa_Computo_Canal
            Me.ReportViewer1.LocalReport.DataSources.Add(dataSource)
            ' Needed so the report can load the logo from the URI passed below.
            ReportViewer1.LocalReport.EnableExternalImages = True

            ' The logo parameter is only set when a location exists. The path is turned into an
            ' absolute URI, and a relative path makes the Uri constructor throw into the Catch.
            If MainForm2.RecordLocation <> String.Empty Then
                Dim path10 As String = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim ParametroPath As New Microsoft.Reporting.WinForms.ReportParameter(GLB.pLogo, path10)
                Me.ReportViewer1.LocalReport.SetParameters(ParametroPath)
            End If


            ' The offer-number, job-name and phase-name text boxes of FormComputoCanalizzazioni
            ' fill GLB.rp_NumOff, GLB.rp_Commessa and GLB.rp_Fase respectively.
            Dim NumeroOffertaParam As New Microsoft.Reporting.WinForms.ReportParameter(GLB.rp_NumOff, AppContext.Forms.FormComputoCanalizzazioni.TxtNumeroOff.Text)
            Me.ReportViewer1.LocalReport.SetParameters(NumeroOffertaParam)

            Dim NomefaseParam As New Microsoft.Reporting.WinForms.ReportParameter(GLB.rp_Commessa, AppContext.Forms.FormComputoCanalizzazioni.TxtNomeCommessa.Text)
            Me.ReportViewer1.LocalReport.SetParameters(NomefaseParam)

            Dim NomeCommessaParam As New Microsoft.Reporting.WinForms.ReportParameter(GLB.rp_Fase, AppContext.Forms.FormComputoCanalizzazioni.TxtNomeFase.Text)
            Me.ReportViewer1.LocalReport.SetParameters(NomeCommessaParam)

            ' The GLB.UserName parameter receives EntryEditForm._selectedDate converted to text
            ' with current-culture formatting.
            Dim UserNameParam As New Microsoft.Reporting.WinForms.ReportParameter(GLB.UserName, CStr(EntryEditForm._selectedDate))
            Me.ReportViewer1.LocalReport.SetParameters(UserNameParam)

            ' CStr formats the total using current-culture number formatting.
            Dim ImportoParam As New Microsoft.Reporting.WinForms.ReportParameter(GLB.ImportoTotale, CStr(importo))
            Me.ReportViewer1.LocalReport.SetParameters(ImportoParam)


            ' Each DetailTable row sets the same parameters again, so the last row's values win.
            ' With an empty DetailTable, none of these parameters is set.
            For Each Riga5 In MainForm2.DetailTable.Rows

                ' The CDbl/CStr round trip passes the value as number text; a DBNull value throws
                ' into the Catch.
                Dim datiAziende As New Microsoft.Reporting.WinForms.ReportParameter(GLB.PercentualeUtile, CStr(CDbl(Riga5(GLB.PercentualeUtile))))
                Me.ReportViewer1.LocalReport.SetParameters(datiAziende)
                ' Extra subject parameters are only sent when their text box is not empty,
                ' otherwise the report's own default applies.
                If AppContext.Forms.FormComputoCanalizzazioni.tbOggettoAgg.Text <> String.Empty Then
                    Dim ParamAgg1 As New Microsoft.Reporting.WinForms.ReportParameter(GLB.AggOgg1, AppContext.Forms.FormComputoCanalizzazioni.tbOggettoAgg.Text)
                    Me.ReportViewer1.LocalReport.SetParameters(ParamAgg1)

                End If

                If AppContext.Forms.FormComputoCanalizzazioni.TbParam2.Text <> String.Empty Then
                    Dim ParamAgg2 As New Microsoft.Reporting.WinForms.ReportParameter(GLB.AggOgg2, AppContext.Forms.FormComputoCanalizzazioni.TbParam2.Text)
                    Me.ReportViewer1.LocalReport.SetParameters(ParamAgg2)

                End If

            Next

            ' The range dates are sent as current-culture short-date text.
            Dim ParamDataDa As New Microsoft.Reporting.WinForms.ReportParameter(GLB.DataI, CStr(datada))
            Me.ReportViewer1.LocalReport.SetParameters(ParamDataDa)

            Dim ParamDataA As New Microsoft.Reporting.WinForms.ReportParameter(GLB.DataF, CStr(dataa))
            Me.ReportViewer1.LocalReport.SetParameters(ParamDataA)


            ' messa a schermo del report
            Me.ReportViewer1.RefreshReport()


        Catch ex As Exception
            ' Any failure above lands here: the user sees a generic message, and the form name is
            ' written to both the activation log and the application error log.
            MessageBox.Show(STR.Errore)

            Dim Messaggio As String = STR.Errore & GLB.A & Me.Name

            ActivationState.WriteLogEntry(Messaggio)

            ErrorLogger.InsertLogApplication(Messaggio, True)
            Exit Sub

        End Try

    End Sub
End Class
