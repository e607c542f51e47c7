' Builds and shows a local report from two sources of rows: for each row of
' GridEditorForm.MainTable whose -413593639 value matches a number parsed from the year combo box,
' it copies matching price-grid rows and then matching GridEditorForm.ChangeTable rows into one
' DataTable. Each copied row gets a running Quantita number, a price or a percentage-based amount,
' and fields carried over from the MainTable row. The table is then bound to ReportViewer, and
' report parameters are filled from the options form, the entry edit form, MainForm2 and
' EntryEditForm._selectedDate. All of this runs on form Load inside one Try, so any failure shows
' a message and writes two log entries instead of rendering.
Imports Microsoft.Reporting.WinForms
Imports System.ComponentModel
Public Class ReportForm6
    Public Sub New()
        Me.InitializeComponent()

    End Sub

    Private Sub ControlloPrezziCtrl_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        
        Try

            ' Show followed by Visible = False puts the options form through its first showing
            ' without leaving it on screen, so its text boxes are read after that has happened.
            AppContext.GetForms().GetOptionsForm().Show()

            AppContext.GetForms().GetOptionsForm().Visible = False
            AppContext.GetForms().GetOptionsForm().Activate()
            AppContext.GetForms().GetEntryEditForm().Visible = False

            ' dt is the report's only data source; it starts with one column per price-grid
            ' column, in grid order, plus the computed columns added below.
            Dim dt As New DataTable
            ' Columns.Add(String) creates string-typed columns named after the grid columns, so dt
            ' column i lines up with grid column i; two grid columns with the same Name would
            ' raise DuplicateNameException here and end in the Catch.
            For i As Integer = 0 To AppContext.GetForms().GetPriceListForm().GetPriceGrid().Columns.Count - 1
                dt.Columns.Add(AppContext.GetForms().GetPriceListForm().GetPriceGrid().Columns(i).Name)
            Next

            ' Writes each grid column name back onto the dt column at the same index, relying on
            ' the one-to-one index match set up by the loop above.
            For i As Integer = 0 To AppContext.GetForms().GetPriceListForm().GetPriceGrid().Columns.Count - 1
                dt.Columns(i).ColumnName = AppContext.GetForms().GetPriceListForm().GetPriceGrid().Columns(i).Name
            Next

            Dim Descrizione As String = String.Empty
            Dim UnitaDiMisura As String = String.Empty
            ' Quantita is declared once outside all loops and is never reset, so it numbers the
            ' output rows 1, 2, 3 and so on across every MainTable row and both sources.
            Dim Quantita As Integer = 0
            ' Prezzo keeps its last value between rows; it is only reassigned on the branches
            ' below that set it.
            Dim Prezzo As Double = 0
            Dim HaSomministrazione As Integer

            Dim dettaglio As String = String.Empty

            ' This column is added as a String column, so its default of 1 is stored as text.
            dt.Columns.Add(StringDecoder.Decode(-413661613)).DefaultValue = 1
            ' The next four columns get their DataType from Type.GetType on the same decoded name
            ' and default to 0; the type has to be set while dt has no rows, since a column's
            ' DataType cannot change once it holds data.
            dt.Columns.Add(StringDecoder.Decode(-413655058))
            dt.Columns(StringDecoder.Decode(-413655058)).DataType = System.Type.GetType(StringDecoder.Decode(-413660951))
            dt.Columns(StringDecoder.Decode(-413655058)).DefaultValue = 0
            dt.Columns.Add(StringDecoder.Decode(-413593673))
            dt.Columns(StringDecoder.Decode(-413593673)).DataType = System.Type.GetType(StringDecoder.Decode(-413660951))
            dt.Columns(StringDecoder.Decode(-413593673)).DefaultValue = 0
            dt.Columns.Add(StringDecoder.Decode(-413655292))
            dt.Columns(StringDecoder.Decode(-413655292)).DataType = System.Type.GetType(StringDecoder.Decode(-413660951))
            dt.Columns(StringDecoder.Decode(-413655292)).DefaultValue = 0
            dt.Columns.Add(StringDecoder.Decode(-413593651))
            dt.Columns(StringDecoder.Decode(-413593651)).DataType = System.Type.GetType(StringDecoder.Decode(-413660951))
            dt.Columns(StringDecoder.Decode(-413593651)).DefaultValue = 0
            ' The -413593639 column is the one MainTable rows are filtered on; its default becomes
            ' annovar just below.
            dt.Columns.Add(StringDecoder.Decode(-413593639))
            dt.Columns.Add(StringDecoder.Decode(-413593620))
            dt.Columns(StringDecoder.Decode(-413593620)).DataType = System.Type.GetType(StringDecoder.Decode(-413580828))
            dt.Columns.Add(StringDecoder.Decode(-413593853))

            ' Takes the part of the combo text before the first "-", then the piece after its
            ' first "."; for text "A.5-B" this gives "A.5", then "5", converted to 5; text with no
            ' "." or a non-numeric piece throws and ends in the Catch.
            Dim annovar As Integer = AppContext.GetForms().GetEntryEditForm().GetYearComboBox().Text.Split("-"c)(0).Split("."c)(1)
            dt.Columns(StringDecoder.Decode(-413593639)).DefaultValue = annovar

            ' Only MainTable rows whose -413593639 value equals annovar produce output; the others
            ' are skipped entirely.
            For Each dtr As DataRow In GridEditorForm.MainTable.Rows
                If dtr(StringDecoder.Decode(-413593639)) = annovar Then
                    'PREZZIARIO           
                    For Each dgvr In AppContext.GetForms().GetPriceListForm().GetPriceGrid().Rows
                        ' Each grid row is read late-bound: the inner CallByName fetches an
                        ' indexed member of the row by a decoded key, and the outer one reads a
                        ' member of that result. A grid row matches when one such value equals a
                        ' fixed decoded string and another equals dtr's -413583929 value.
                        If CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = dtr(StringDecoder.Decode(-413583929)) Then
                            Descrizione = CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413583877)), StringDecoder.Decode(-413578911), CallType.Get)
                            dettaglio = CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594343)), StringDecoder.Decode(-413578911), CallType.Get)
                            UnitaDiMisura = CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574830)), StringDecoder.Decode(-413578911), CallType.Get)
                            Quantita += 1
                            ' Sc1 is initialized to 0 on each pass. On paths that do not
                            ' assign Sc1, it stays 0, so the row is built as a plain row.
                            Dim [Sc1] As Double = 0
                            'se non è vuoto
                            If CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413579106)), StringDecoder.Decode(-413578911), CallType.Get) <> String.Empty Then
                                ' A non-empty -413579106 value marks a percentage row: Sc1 takes
                                ' that number and Prezzo takes only the part of the -413584025
                                ' text before the first -413579079 separator, e.g. "12.5<sep>x"
                                ' gives 12.5.
                                [Sc1] = CDbl(CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413579106)), StringDecoder.Decode(-413578911), CallType.Get))
                                Prezzo = CDbl(Split(CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get), StringDecoder.Decode(-413579079))(0))
                            Else
                                ' When the price text is not numeric and is not just the
                                ' separator, the first occurrence of the -413571897 text is
                                ' removed (Replace count 1), the result is trimmed and converted;
                                ' a price equal to the separator leaves Prezzo unchanged.
                                If Not IsNumeric(CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get)) Then
                                    If CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get) <> StringDecoder.Decode(-413579079) Then
                                        Prezzo = CDbl(Trim(Replace(CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get), StringDecoder.Decode(-413571897), String.Empty, 1)))
                                    End If
                                Else
                                    [Sc1] = 0
                                    Prezzo = CDbl(CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get))
                                End If
                            End If

                            ' CBool turns the cell value into a 1 or 0 flag for the report; a
                            ' value CBool cannot convert throws and ends in the Catch.
                            If CBool(CallByName(CallByName(dgvr, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get)) = True Then
                                HaSomministrazione = 1
                            Else
                                HaSomministrazione = 0
                            End If

                            Dim drNew As DataRow
                            ' NewRow fills every column with its default, so columns not assigned
                            ' below keep 0, 1 or annovar as set up earlier.
                            drNew = dt.NewRow
                            ' Fields are copied from the MainTable row rather than the grid row;
                            ' each column name must exist in dt, otherwise an ArgumentException
                            ' ends in the Catch.
                            drNew(StringDecoder.Decode(-413593639)) = dtr(StringDecoder.Decode(-413593639))
                            drNew(StringDecoder.Decode(-413593620)) = dtr(StringDecoder.Decode(-413593620))
                            drNew(StringDecoder.Decode(-413575812)) = dtr(StringDecoder.Decode(-413583929))
                            drNew(StringDecoder.Decode(-413574715)) = Quantita
                            drNew(StringDecoder.Decode(-413574830)) = UnitaDiMisura
                            drNew(StringDecoder.Decode(-413583877)) = Descrizione
                            drNew(StringDecoder.Decode(-413593853)) = dettaglio
                            drNew(StringDecoder.Decode(-413594343)) = dtr(StringDecoder.Decode(-413594343))
                            drNew(StringDecoder.Decode(-413574906)) = HaSomministrazione
                            drNew(StringDecoder.Decode(-413584124)) = dtr(StringDecoder.Decode(-413584124))
                            drNew(StringDecoder.Decode(-413584043)) = dtr(StringDecoder.Decode(-413584043))
                            drNew(StringDecoder.Decode(-413584091)) = dtr(StringDecoder.Decode(-413584091))
                            drNew(StringDecoder.Decode(-413584075)) = dtr(StringDecoder.Decode(-413584075))

                            ' Example with Sc1 = 10 and dtr's -413584056 value 250: the amount is
                            ' 250 * 10 / 100 = 25, so -413593673 goes from its default 0 to 25,
                            ' -413655292 is 25, -413655058 is 1 and the unit text is replaced by a
                            ' fixed decoded string.
                            If [Sc1] <> 0 Then
                                drNew(StringDecoder.Decode(-413593673)) = drNew(StringDecoder.Decode(-413593673)) + (Convert.ToDouble(dtr(StringDecoder.Decode(-413584056))) * [Sc1] / 100)
                                drNew(StringDecoder.Decode(-413655292)) = (Convert.ToDouble(dtr(StringDecoder.Decode(-413584056))) * [Sc1] / 100)
                                drNew(StringDecoder.Decode(-413655058)) = 1
                                drNew(StringDecoder.Decode(-413574830)) = StringDecoder.Decode(-413655233)
                            Else
                                ' Plain row example with Prezzo 12.5 and -413584056 value 4:
                                ' -413593673 is 12.5 and -413655058 is 4, while -413655292 keeps
                                ' its default 0.
                                drNew(StringDecoder.Decode(-413593673)) = Prezzo
                                drNew(StringDecoder.Decode(-413655058)) = Convert.ToDouble(dtr(StringDecoder.Decode(-413584056)))
                            End If

                            ' Set explicitly on grid-sourced rows; rows from ChangeTable below
                            ' rely on the column default of 0 instead.
                            drNew(StringDecoder.Decode(-413593651)) = 0.0

                            dt.Rows.Add(drNew)

                        End If
                    Next

                    'AGGIUNTIVO    
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        ' Runs only after all grid rows have been handled for the current dtr, so
                        ' for each MainTable row its grid-sourced rows come before its ChangeTable
                        ' rows in dt and in Quantita order.
                        For Each dgvr In GridEditorForm.ChangeTable.Rows
                            If CallByName(dgvr, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso CallByName(dgvr, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413575812)) = dtr(StringDecoder.Decode(-413583929)) Then
                                Descrizione = CallByName(dgvr, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583877))
                                dettaglio = CType(CallByName(dgvr, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594343)), String)
                                UnitaDiMisura = CallByName(dgvr, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574830))
                                Quantita += 1
                                Dim [Sc1] As Double = 0
                                ' Same price and percentage rules as the price-list section,
                                ' including Sc1 staying 0 on unassigned paths.
                                If dgvr(StringDecoder.Decode(-413579106)) <> String.Empty Then
                                    [Sc1] = CDbl(dgvr(StringDecoder.Decode(-413579106)))
                                    Prezzo = CDbl(Split(dgvr(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0))
                                Else
                                    If Not IsNumeric(dgvr(StringDecoder.Decode(-413584025))) Then
                                        If dgvr(StringDecoder.Decode(-413584025)) <> StringDecoder.Decode(-413579079) Then
                                            Prezzo = CDbl(Trim(Replace(dgvr(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty, 1)))
                                        End If
                                    Else
                                        [Sc1] = 0
                                        Prezzo = CDbl(dgvr(StringDecoder.Decode(-413584025)))
                                    End If
                                End If

                                ' Unlike the grid branch, the value is compared with True directly
                                ' rather than passed through CBool.
                                If CallByName(dgvr, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574906)) = True Then
                                    HaSomministrazione = 1
                                Else
                                    HaSomministrazione = 0
                                End If

                                Dim drNew As DataRow
                                drNew = dt.NewRow
                                ' The same set of columns is filled as for grid rows, except for
                                ' the explicit 0.0, so both sources produce rows of the same shape
                                ' for the report.
                                drNew(StringDecoder.Decode(-413593639)) = dtr(StringDecoder.Decode(-413593639))
                                drNew(StringDecoder.Decode(-413593620)) = dtr(StringDecoder.Decode(-413593620))
                                drNew(StringDecoder.Decode(-413575812)) = dtr(StringDecoder.Decode(-413583929))
                                drNew(StringDecoder.Decode(-413574715)) = Quantita
                                drNew(StringDecoder.Decode(-413583877)) = Descrizione
                                drNew(StringDecoder.Decode(-413574830)) = UnitaDiMisura
                                drNew(StringDecoder.Decode(-413593853)) = dettaglio
                                drNew(StringDecoder.Decode(-413594343)) = dtr(StringDecoder.Decode(-413594343))
                                drNew(StringDecoder.Decode(-413574906)) = HaSomministrazione
                                drNew(StringDecoder.Decode(-413584124)) = dtr(StringDecoder.Decode(-413584124))
                                drNew(StringDecoder.Decode(-413584043)) = dtr(StringDecoder.Decode(-413584043))
                                drNew(StringDecoder.Decode(-413584091)) = dtr(StringDecoder.Decode(-413584091))
                                drNew(StringDecoder.Decode(-413584075)) = dtr(StringDecoder.Decode(-413584075))

                                ' Same percentage and plain-price computation as for grid rows;
                                ' see the worked numbers given there.
                                If [Sc1] <> 0 Then
                                    drNew(StringDecoder.Decode(-413593673)) = drNew(StringDecoder.Decode(-413593673)) + (Convert.ToDouble(dtr(StringDecoder.Decode(-413584056))) * [Sc1] / 100)
                                    drNew(StringDecoder.Decode(-413655292)) = (Convert.ToDouble(dtr(StringDecoder.Decode(-413584056))) * [Sc1] / 100)
                                    drNew(StringDecoder.Decode(-413655058)) = 1
                                    drNew(StringDecoder.Decode(-413574830)) = StringDecoder.Decode(-413655233)
                                Else
                                    drNew(StringDecoder.Decode(-413593673)) = Prezzo
                                    drNew(StringDecoder.Decode(-413655058)) = Convert.ToDouble(dtr(StringDecoder.Decode(-413584056)))

                                End If

                                dt.Rows.Add(drNew)
                            End If
                        Next
                    End If
                End If

            Next


            ' The decoded name has to match a dataset name in the report definition for dt to be
            ' used when the report renders.
            Dim sup As New ReportDataSource(StringDecoder.Decode(-413584586), dt)
            Dim oper As String = AppContext.GetForms().GetEntryEditForm().GetPreviewLabel().Text

            ' Clearing first means that if Load runs more than once, only this run's dt is bound.
            Me.ReportViewer.LocalReport.DataSources.Clear()
            Me.ReportViewer.LocalReport.ReportPath = StringDecoder.Decode(-413655264)
            Me.ReportViewer.LocalReport.DataSources.Add(sup)
            ' Local reports do not load images from external URIs unless this is enabled; the logo
            ' parameter set below holds such a URI.
            Me.ReportViewer.LocalReport.EnableExternalImages = True

            ' Uses the same decoded key as one of dt's columns, but sets a report parameter to the
            ' preview label text read just above.
            Dim parOperatore As New ReportParameter(StringDecoder.Decode(-413593620), oper)
            Me.ReportViewer.LocalReport.SetParameters(parOperatore)

            Dim paranno As New ReportParameter(StringDecoder.Decode(-413655220), CStr(annovar))
            Me.ReportViewer.LocalReport.SetParameters(paranno)

            If MainForm2.RecordLocation <> String.Empty Then

                Dim resultingUri As String = New System.Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim logocommessa As New ReportParameter(StringDecoder.Decode(-413559670), resultingUri)
                Me.ReportViewer.LocalReport.SetParameters(logocommessa)

            End If

            ' Each option parameter below is set only when its text box is non-empty, so an empty
            ' box leaves the report's own value for that parameter in place.
            If AppContext.GetForms().GetOptionsForm().GetBandOpTextBox().Text <> String.Empty Then
                Dim rptbandOp As New ReportParameter(StringDecoder.Decode(-413588765), AppContext.GetForms().GetOptionsForm().GetBandOpTextBox().Text)
                Me.ReportViewer.LocalReport.SetParameters(rptbandOp)
            End If
            If AppContext.GetForms().GetOptionsForm().GetBandGaraTextBox().Text <> String.Empty Then
                Dim rptatbandGara As New ReportParameter(StringDecoder.Decode(-413563984), AppContext.GetForms().GetOptionsForm().GetBandGaraTextBox().Text)
                Me.ReportViewer.LocalReport.SetParameters(rptatbandGara)
            End If
            If AppContext.GetForms().GetOptionsForm().GetRiuGrpTextBox().Text <> String.Empty Then
                ' CDbl then CStr normalises numeric input, e.g. "05" becomes "5"; the parse
                ' follows the current culture, and non-numeric text throws and ends in the Catch.
                Dim rptatGruppo0 As New ReportParameter(StringDecoder.Decode(-413655175), CStr(CDbl(AppContext.GetForms().GetOptionsForm().GetRiuGrpTextBox().Text)))
                Me.ReportViewer.LocalReport.SetParameters(rptatGruppo0)
            End If
            If AppContext.GetForms().GetOptionsForm().GetRiuSepTextBox().Text <> String.Empty Then
                Dim rptatsep As New ReportParameter(StringDecoder.Decode(-413655190), CStr(CDbl(AppContext.GetForms().GetOptionsForm().GetRiuSepTextBox().Text)))
                Me.ReportViewer.LocalReport.SetParameters(rptatsep)
            End If
            If AppContext.GetForms().GetOptionsForm().GetRiuPercQuoTextBox().Text <> String.Empty Then
                Dim rptatQuo0 As New ReportParameter(StringDecoder.Decode(-413655422), CStr(CDbl(AppContext.GetForms().GetOptionsForm().GetRiuPercQuoTextBox().Text)))
                Me.ReportViewer.LocalReport.SetParameters(rptatQuo0)
            End If
            If AppContext.GetForms().GetOptionsForm().GetRiuQu1TextBox().Text <> String.Empty Then
                Dim rptatQu11 As New ReportParameter(StringDecoder.Decode(-413655361), CStr(CDbl(AppContext.GetForms().GetOptionsForm().GetRiuQu1TextBox().Text)))
                Me.ReportViewer.LocalReport.SetParameters(rptatQu11)
            End If

            ' From here on, parameters are set unconditionally, so an empty text box passes an
            ' empty string to the report.
            Dim paroldpath As New ReportParameter(StringDecoder.Decode(-413660672), AppContext.GetForms().GetOptionsForm().GetPathStimeTextBox().Text)
            Me.ReportViewer.LocalReport.SetParameters(paroldpath)

            ' CStr converts the date field to text in the current culture's format before it
            ' reaches the report.
            Dim parops As New ReportParameter(StringDecoder.Decode(-413660227), CStr(EntryEditForm._selectedDate))
            Me.ReportViewer.LocalReport.SetParameters(parops)

            Dim paroper As New ReportParameter(StringDecoder.Decode(-413655378), AppContext.GetForms().GetEntryEditForm().GetPreviewLabel().Text)
            Me.ReportViewer.LocalReport.SetParameters(paroper)

            Dim rptatEUR As New ReportParameter(StringDecoder.Decode(-413588970), AppContext.GetForms().GetOptionsForm().GetEuroTextBox().Text)
            Me.ReportViewer.LocalReport.SetParameters(rptatEUR)

            Dim rptatDescrizione As New ReportParameter(StringDecoder.Decode(-413564025), AppContext.GetForms().GetOptionsForm().GetNoteAuditTextBox().Text)
            Me.ReportViewer.LocalReport.SetParameters(rptatDescrizione)

            ' The same note text is passed under a second decoded parameter name as well.
            Dim rptatDescrizione2 As New ReportParameter(StringDecoder.Decode(-413588981), AppContext.GetForms().GetOptionsForm().GetNoteAuditTextBox().Text)
            Me.ReportViewer.LocalReport.SetParameters(rptatDescrizione2)

            ' Each DetailTable row can set the four parameters below, and a later row's value
            ' replaces an earlier one; a blank or zero field is skipped, leaving the previous
            ' row's value or the report's own value.
            For Each r In MainForm2.DetailTable.Rows

                ' The field is tested for empty text before CDbl, so a blank value is skipped
                ' instead of failing; a non-numeric, non-blank value still throws and ends in the
                ' Catch.
                If r(StringDecoder.Decode(-413577500)).ToString <> String.Empty AndAlso CDbl(r(StringDecoder.Decode(-413577500))) <> 0 Then
                    Dim rptUtileGen0 As New ReportParameter(StringDecoder.Decode(-413577500), CStr(CDbl(r(StringDecoder.Decode(-413577500)))))
                    Me.ReportViewer.LocalReport.SetParameters(rptUtileGen0)
                End If

                If r(StringDecoder.Decode(-413557178)).ToString <> String.Empty AndAlso CDbl(r(StringDecoder.Decode(-413557178))) <> 0 Then
                    Dim rptToTSCO0 As New ReportParameter(StringDecoder.Decode(-413557178), CStr(CDbl(r(StringDecoder.Decode(-413557178)))))
                    Me.ReportViewer.LocalReport.SetParameters(rptToTSCO0)
                End If

                If r(StringDecoder.Decode(-413557134)).ToString <> String.Empty AndAlso CDbl(r(StringDecoder.Decode(-413557134))) <> 0 Then
                    Dim rptUtileInt0 As New ReportParameter(StringDecoder.Decode(-413557134), CStr(CDbl(r(StringDecoder.Decode(-413557134)))))
                    Me.ReportViewer.LocalReport.SetParameters(rptUtileInt0)
                End If

                If r(StringDecoder.Decode(-413557140)).ToString <> String.Empty AndAlso CDbl(r(StringDecoder.Decode(-413557140))) <> 0 Then
                    Dim rptTOTINT0 As New ReportParameter(StringDecoder.Decode(-413557140), CStr(CDbl(r(StringDecoder.Decode(-413557140)))))
                    Me.ReportViewer.LocalReport.SetParameters(rptTOTINT0)
                End If

            Next

            ' Renders the report with the data source and every parameter set above; when the Try
            ' fails before this point, the viewer is not refreshed.
            Me.ReportViewer.RefreshReport()
        Catch

            ' The untyped Catch handles any exception from the whole Load body: it shows a fixed
            ' message, then writes the same text followed by a decoded separator and the form name
            ' to both ActivationState.WriteLogEntry and ErrorLogger.LogError.
            MessageBox.Show(StringDecoder.Decode(-413655355))
            Dim er As String = StringDecoder.Decode(-413655355) + StringDecoder.Decode(-413578877) + Me.Name
            ActivationState.WriteLogEntry(er)
            ErrorLogger.LogError(er, True)

        End Try

    End Sub
End Class
