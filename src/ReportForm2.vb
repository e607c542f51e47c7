' Shows a price list report in a report viewer when the form loads, using the price table and
' filter fields held by the price list form. The load handler binds the table to the local report
' definition, passes each filled-in filter as a report parameter and renders the result. Any
' failure during this setup shows a message box and is written to two logs.
Imports System
Imports Microsoft.Reporting.WinForms

Public NotInheritable Class ReportForm2

    ''' <summary>
    ''' The designer-created controls, including the report viewer, must exist before the Load
    ''' handler touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Da modificare se si cambia il metodo per inviare il filtri al report
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub LoadReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------
        Try
            ' The name "DataSet1" must match the dataset name declared inside the report
            ' definition, or the report finds no data.
            Dim RDS As New ReportDataSource("DataSet1", AppContext.Forms.PriceListForm.PriceDataSet.PriceTable)
            ' Clearing first keeps a repeated load from leaving an earlier data source bound
            ' alongside the new one.
            Me.ReportViewerControl.LocalReport.DataSources.Clear()
            ' The file is looked up in the application's base directory.
            Me.ReportViewerControl.LocalReport.ReportPath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Elenco_Prezzi.rdlc")
            Me.ReportViewerControl.LocalReport.DataSources.Add(RDS)
            ' Lets the report show images referenced by external path rather than embedded in the
            ' definition.
            Me.ReportViewerControl.LocalReport.EnableExternalImages = True
            'parametri-------------------------------------------------------------------------------------------------------------------
            If AppContext.Forms.PriceListForm.TxtSearch.Text <> String.Empty Then
                ' Parameters are set only after ReportPath, because they are checked against the
                ' loaded report definition; an empty filter box leaves that parameter at the
                ' report's own default.
                Dim RP As New ReportParameter("Filtro", AppContext.Forms.PriceListForm.TxtSearch.Text)
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.TxtSearchCodice.Text <> String.Empty Then
                Dim RP As New ReportParameter("FiltroCodice", AppContext.Forms.PriceListForm.TxtSearchCodice.Text)
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.TxtSearchPrezzo.Text <> String.Empty Then
                Dim RP As New ReportParameter("FiltroPrezzo", AppContext.Forms.PriceListForm.TxtSearchPrezzo.Text)
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.TxtFiltroDimensioni.Text <> String.Empty Then
                Dim RP As New ReportParameter("FiltroDimensioni", AppContext.Forms.PriceListForm.TxtFiltroDimensioni.Text)
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.TxtPES.Text <> String.Empty Then
                ' CDbl then CStr normalizes the number, so "007" becomes "7"; non-numeric text
                ' throws and lands in the Catch block.
                Dim RP As New ReportParameter("FiltroPES", CStr(CDbl(AppContext.Forms.PriceListForm.TxtPES.Text)))
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.TxtVOL.Text <> String.Empty Then
                Dim RP As New ReportParameter("FiltroVOL", CStr(CDbl(AppContext.Forms.PriceListForm.TxtVOL.Text.ToString())))
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.DTPdaData.Text <> String.Empty Then
                ' CDate then CStr rewrites the picker text in the current culture's date format;
                ' unparsable text throws.
                Dim RP As New ReportParameter("FiltroDA", CStr(CDate(AppContext.Forms.PriceListForm.DTPdaData.Text)))
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.DTPaData.Text <> String.Empty Then
                Dim RP As New ReportParameter("FiltroA", CStr(CDate(AppContext.Forms.PriceListForm.DTPaData.Text)))
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            If AppContext.Forms.PriceListForm.TxtMANO.Text <> String.Empty Then
                Dim RP As New ReportParameter("FiltroMANO", CStr(CDbl(AppContext.Forms.PriceListForm.TxtMANO.Text.ToString())))
                Me.ReportViewerControl.LocalReport.SetParameters(RP)
            End If

            ' Rendering happens only once the data source and all parameters are in place.
            Me.ReportViewerControl.RefreshReport()
        Catch ex As Exception
            MessageBox.Show("Errore caricamento del report!")
            ' The summary names the calling form and the exception details.
            Dim riassunto As String = "Errore caricamento del report!" + vbNewLine + vbNewLine + "Form chiamante: " + Me.Name + vbNewLine + vbNewLine + ex.ToString()
            ' The same summary goes to both logs, so an error is recorded even if one of them
            ' fails to record it.
            ActivationState.WriteLogEntry(riassunto)
            ErrorLogger.LogError(riassunto, True)
        End Try
    End Sub
End Class
