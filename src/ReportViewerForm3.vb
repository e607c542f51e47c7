' Builds and shows a local report from the shared archive table and from values typed into the
' quote, header and detail forms. On load, the handler makes sure the helper forms are loaded,
' binds the table as the report's single data source, and sets the report file path. It then
' copies each non-empty text box into a report parameter, converting most of them to numbers
' first. It also computes one running total from the table rows, refreshes the viewer, and reports
' any failure through a message box and two logs.
Imports Microsoft.Reporting.WinForms

Public Class ReportViewerForm3

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Everything runs inside one Try block. If any conversion or parameter call throws, the rest
    ''' of the steps are skipped and RefreshReport is never reached. Parameters that were already
    ''' set stay on the report.
    ''' </summary>
    Private Sub _Form_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Show followed by Visible = False loads the detail form, which raises its Load event
            ' the first time, but keeps it off screen. Its text boxes are read further down.
            AppContext.Forms.DetailForm.Show()
            AppContext.Forms.DetailForm.Visible = False
            AppContext.Forms.DetailForm.Activate()


            ' The header form gets the same show-then-hide treatment, because its text boxes are
            ' also read below.
            AppContext.Forms.HeaderForm.Show()
            AppContext.Forms.HeaderForm.Visible = False
            AppContext.Forms.HeaderForm.Activate()


            ' The report's data comes from the shared ArchiveTable on GridEditorForm. The same
            ' table is scanned again below to compute a total.
            Dim objDataSource As New ReportDataSource(StringDecoder.Decode(-413584586), GridEditorForm.ArchiveTable)
            ' Clearing the data sources first means a repeated load does not leave an earlier
            ' source bound next to the new one.
            ReportViewer1.LocalReport.DataSources.Clear()
            ' The report path is set before any SetParameters call, because parameters are matched
            ' against the loaded report definition.
            ReportViewer1.LocalReport.ReportPath = StringDecoder.Decode(-413661836)
            ReportViewer1.LocalReport.DataSources.Add(objDataSource)
            ReportViewer1.LocalReport.EnableExternalImages = True

            ' Each block below runs the same way: an empty text box sends no value for that
            ' parameter, and a filled one is converted and set on its own.
            If AppContext.Forms.QuoteForm.TxtNr.Text <> String.Empty Then
                ' CInt throws on text that is not a whole number, which jumps straight to the
                ' Catch block.
                Dim frm As New ReportParameter(StringDecoder.Decode(-413660451), CInt(AppContext.Forms.QuoteForm.TxtNr.Text))
                ReportViewer1.LocalReport.SetParameters(frm)
            End If

            If AppContext.Forms.QuoteForm.TxtNrPrevent.Text <> String.Empty Then
                ' This value is passed through as text, with no numeric conversion.
                Dim _NR_PREVENT As New ReportParameter(StringDecoder.Decode(-413660479), AppContext.Forms.QuoteForm.TxtNrPrevent.Text)
                ReportViewer1.LocalReport.SetParameters(_NR_PREVENT)
            End If

            If AppContext.Forms.QuoteForm.TxtBenif.Text <> String.Empty Then
                ' CDbl converts the text using the current culture, so the decimal separator the
                ' user types must match that culture.
                Dim _nBenif As New ReportParameter(StringDecoder.Decode(-413660426), CDbl(AppContext.Forms.QuoteForm.TxtBenif.Text))
                ReportViewer1.LocalReport.SetParameters(_nBenif)
            End If

            If AppContext.Forms.QuoteForm.TxtSaSessa.Text <> String.Empty Then
                Dim _nSaSessa As New ReportParameter(StringDecoder.Decode(-413576731), CDbl(AppContext.Forms.QuoteForm.TxtSaSessa.Text))
                ReportViewer1.LocalReport.SetParameters(_nSaSessa)
            End If

            If AppContext.Forms.QuoteForm.TxtRiProg.Text <> String.Empty Then
                Dim _nriProg As New ReportParameter(StringDecoder.Decode(-413662053), CDbl(AppContext.Forms.QuoteForm.TxtRiProg.Text))
                ReportViewer1.LocalReport.SetParameters(_nriProg)
            End If


            If AppContext.Forms.QuoteForm.TxtNota.Text <> String.Empty Then
                Dim _Nota As New ReportParameter(StringDecoder.Decode(-413660446), CDbl(AppContext.Forms.QuoteForm.TxtNota.Text))
                ReportViewer1.LocalReport.SetParameters(_Nota)
            End If

            If AppContext.Forms.QuoteForm.TxtScadenza.Text <> String.Empty Then
                ' Dividing the text by 100 makes VB convert it to a Double first, turning a
                ' percentage into a fraction: "20" becomes 0.2.
                Dim _Scadenza As New ReportParameter(StringDecoder.Decode(-413577500), AppContext.Forms.QuoteForm.TxtScadenza.Text / 100)
                ReportViewer1.LocalReport.SetParameters(_Scadenza)
            End If

            ' This value comes from the header form rather than the quote form, and is converted
            ' with CDbl.
            If AppContext.Forms.HeaderForm.TxtRiprCompi.Text <> String.Empty Then
                Dim _riprCompi As New ReportParameter(StringDecoder.Decode(-413662028), CDbl(AppContext.Forms.HeaderForm.TxtRiprCompi.Text))
                ReportViewer1.LocalReport.SetParameters(_riprCompi)
            End If


            If AppContext.Forms.QuoteForm.TxtCliente.Text <> String.Empty Then
                Dim _CliEnt As New ReportParameter(StringDecoder.Decode(-413662047), CDbl(AppContext.Forms.QuoteForm.TxtCliente.Text))
                ReportViewer1.LocalReport.SetParameters(_CliEnt)
            End If

            If AppContext.Forms.QuoteForm.TxtScontoCliente.Text <> String.Empty Then
                ' The discount is scaled the same way as above, so "15" is sent as 0.15.
                Dim _sconto_Cliente As New ReportParameter(StringDecoder.Decode(-413557178), AppContext.Forms.QuoteForm.TxtScontoCliente.Text / 100)
                ReportViewer1.LocalReport.SetParameters(_sconto_Cliente)
            End If


            If AppContext.Forms.QuoteForm.TxtMutante.Text <> String.Empty Then
                Dim _Mutante As New ReportParameter(StringDecoder.Decode(-413662000), CDbl(AppContext.Forms.QuoteForm.TxtMutante.Text))
                ReportViewer1.LocalReport.SetParameters(_Mutante)
            End If


            If AppContext.Forms.QuoteForm.TxtScontoMutante.Text <> String.Empty Then
                Dim _sconto_Mutante As New ReportParameter(StringDecoder.Decode(-413557134), AppContext.Forms.QuoteForm.TxtScontoMutante.Text / 100)
                ReportViewer1.LocalReport.SetParameters(_sconto_Mutante)
            End If


            If AppContext.Forms.QuoteForm.TxtOggetto.Text <> String.Empty Then
                Dim _CllOggetto As New ReportParameter(StringDecoder.Decode(-413662008), CDbl(AppContext.Forms.QuoteForm.TxtOggetto.Text))
                ReportViewer1.LocalReport.SetParameters(_CllOggetto)
            End If


            If AppContext.Forms.QuoteForm.TxtScontoOggetto.Text <> String.Empty Then
                Dim _sconto_CllOggetto As New ReportParameter(StringDecoder.Decode(-413557140), AppContext.Forms.QuoteForm.TxtScontoOggetto.Text / 100)
                ReportViewer1.LocalReport.SetParameters(_sconto_CllOggetto)
            End If

            If AppContext.Forms.QuoteForm.TxtCondizPagam.Text <> String.Empty Then
                Dim condiz_Pagam As New ReportParameter(StringDecoder.Decode(-413661978), CDbl(AppContext.Forms.QuoteForm.TxtCondizPagam.Text))
                ReportViewer1.LocalReport.SetParameters(condiz_Pagam)
            End If

            If AppContext.Forms.QuoteForm.TxtScLavori30.Text <> String.Empty Then
                Dim _Sc_Lavori_30 As New ReportParameter(StringDecoder.Decode(-413577057), CDbl(AppContext.Forms.QuoteForm.TxtScLavori30.Text))
                ReportViewer1.LocalReport.SetParameters(_Sc_Lavori_30)
            End If

            If AppContext.Forms.QuoteForm.TxtScPl.Text <> String.Empty Then
                Dim _Sc_pl As New ReportParameter(StringDecoder.Decode(-413577035), CDbl(AppContext.Forms.QuoteForm.TxtScPl.Text))
                ReportViewer1.LocalReport.SetParameters(_Sc_pl)
            End If

            If AppContext.Forms.QuoteForm.TxtExtra1.Text <> String.Empty Then
                Dim _Extra1 As New ReportParameter(StringDecoder.Decode(-413662180), CDbl(AppContext.Forms.QuoteForm.TxtExtra1.Text))
                ReportViewer1.LocalReport.SetParameters(_Extra1)
            End If

            If AppContext.Forms.QuoteForm.TxtExtra2.Text <> String.Empty Then
                Dim _Extra2 As New ReportParameter(StringDecoder.Decode(-413577009), CDbl(AppContext.Forms.QuoteForm.TxtExtra2.Text))
                ReportViewer1.LocalReport.SetParameters(_Extra2)
            End If

            If AppContext.Forms.QuoteForm.TxtExtraInt.Text <> String.Empty Then
                Dim _Extra_Int As New ReportParameter(StringDecoder.Decode(-413662153), CDbl(AppContext.Forms.QuoteForm.TxtExtraInt.Text))
                ReportViewer1.LocalReport.SetParameters(_Extra_Int)
            End If


            ' This total is always sent to the report, even when it stays 0.
            Dim importo_Unitari As Double = 0

            ' Each row's value in one column is compared with the number in TxtNr. Rows below that
            ' number add their value from a second column to the total.
            For Each row In GridEditorForm.ArchiveTable.Rows
                ' AndAlso skips the CInt call when TxtNr is empty, so the total stays 0. Example:
                ' with TxtNr = 3 and rows numbered 1, 2, 3 with amounts 10, 20, 30, the total is
                ' 10 + 20 = 30.
                If AppContext.Forms.QuoteForm.TxtNr.Text <> String.Empty AndAlso row(StringDecoder.Decode(-413581489)) < CInt(AppContext.Forms.QuoteForm.TxtNr.Text) Then
                    ' The row value is added through late binding. A DBNull in this column would
                    ' make the addition throw, which lands in the Catch block.
                    importo_Unitari = importo_Unitari + row(StringDecoder.Decode(-413581683))
                End If
            Next


            ' Unlike the other parameters, this one has no emptiness check, because the total is
            ' computed here rather than read from a text box.
            Dim impo_Unit As New ReportParameter(StringDecoder.Decode(-413660643), importo_Unitari)
            ReportViewer1.LocalReport.SetParameters(impo_Unit)

            ' The header form's reference fields are passed through as text, with no conversion.
            If AppContext.Forms.HeaderForm.TxtNrPreventivo.Text <> String.Empty Then
                Dim _NrPreventivo As New ReportParameter(StringDecoder.Decode(-413588765), AppContext.Forms.HeaderForm.TxtNrPreventivo.Text)
                ReportViewer1.LocalReport.SetParameters(_NrPreventivo)
            End If
            If AppContext.Forms.HeaderForm.TxtRif.Text <> String.Empty Then
                Dim _Rif As New ReportParameter(StringDecoder.Decode(-413563984), AppContext.Forms.HeaderForm.TxtRif.Text)
                ReportViewer1.LocalReport.SetParameters(_Rif)
            End If


            ' This text comes from the detail form, which was loaded but hidden at the start of
            ' the handler.
            If AppContext.Forms.DetailForm.TxtOggetto2.Text <> String.Empty Then
                Dim _Oggetto2 As New ReportParameter(StringDecoder.Decode(-413660672), AppContext.Forms.DetailForm.TxtOggetto2.Text)
                ReportViewer1.LocalReport.SetParameters(_Oggetto2)
            End If
            ' The report is rendered only after the data source and every parameter have been set.
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' The user sees a fixed message. The exception details are not included in it or in
            ' the logged text.
            MessageBox.Show(StringDecoder.Decode(-413662122))
            ' The logged message is the same fixed text, plus a second fixed string and this
            ' form's Name, so the log records which form failed.
            Dim msg As String = StringDecoder.Decode(-413662122) + StringDecoder.Decode(-413578877) + Me.Name
            ActivationState.WriteLogEntry(msg)
            ' The same message goes to both ActivationState's log and ErrorLogger.
            ErrorLogger.LogError(msg, True)
        End Try

    End Sub
End Class
