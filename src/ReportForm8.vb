' Builds a one-row header table for a job record, binds it to a local RDLC report and shows the
' report when the form loads. Five header fields are taken from the detail page, or from the
' import page when the detail box is empty. In that fallback case the value is also copied back
' onto the detail page. A logo path parameter is set only when MainForm2.RecordLocation is not
' empty. Any failure is shown to the user and written to two logs.
Imports Microsoft.Reporting.WinForms

Partial Public NotInheritable Class ReportForm8

	''' <summary>
	''' Runs on every Load of this form, so each opening rebuilds the table from the current
	''' contents of the shared pages.
	''' </summary>
	Public Sub LoadReport(sender As System.Object, e As System.EventArgs) Handles Me.Load
		Try
			'INTESTAZIONE
			Dim dtCommessa As New DataTable()
			' Column names are enum member names, so they must match the field names used in the
			' report definition exactly.
			dtCommessa.Columns.Add(FieldImportazione.Codice.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Data.ToString(), GetType(DateTime))
			dtCommessa.Columns.Add(FieldCommessa.Area.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Nome.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Descrizione.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Extra1.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Extra2.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Extra3.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.IVA.ToString(), GetType(String))
			dtCommessa.Columns.Add(FieldCommessa.Riduzione.ToString(), GetType(String))

			' Only one row is created, and every assignment below writes to Rows(0).
			dtCommessa.Rows.Add()
			dtCommessa.Rows(0)(FieldImportazione.Codice.ToString()) = AppContext.Commessa.pageDettaglio.txtCodice.Text
			dtCommessa.Rows(0)(FieldCommessa.Data.ToString()) = AppContext.Commessa.pageDettaglio.dtpData.Value
			dtCommessa.Rows(0)(FieldCommessa.Area.ToString()) = AppContext.Commessa.pageDettaglio.cmbArea.Text
			dtCommessa.Rows(0)(FieldCommessa.Nome.ToString()) = AppContext.Commessa.pageDettaglio.txtNome.Text
			dtCommessa.Rows(0)(FieldCommessa.Descrizione.ToString()) = AppContext.Commessa.pageDettaglio.txtDescrizione.Text
			' An empty detail box falls back to the import page and is then filled from it. For
			' example, if the detail box is "" and the import box is "X", the column gets "X" and
			' the detail box becomes "X". The next Load then takes the Else branch.
			If AppContext.Commessa.pageDettaglio.txtMarcaTemporale1.Text = String.Empty Then
				dtCommessa.Rows(0)(FieldCommessa.Extra1.ToString()) = AppContext.Commessa.pageImportazione.txtMarcaTemporale1.Text
				AppContext.Commessa.pageDettaglio.txtMarcaTemporale1.Text = AppContext.Commessa.pageImportazione.txtMarcaTemporale1.Text
			Else
				dtCommessa.Rows(0)(FieldCommessa.Extra1.ToString()) = AppContext.Commessa.pageDettaglio.txtMarcaTemporale1.Text
			End If
			If AppContext.Commessa.pageDettaglio.txtMarcaTemporale2.Text = String.Empty Then
				dtCommessa.Rows(0)(FieldCommessa.Extra2.ToString()) = AppContext.Commessa.pageImportazione.txtMarcaTemporale2.Text
				AppContext.Commessa.pageDettaglio.txtMarcaTemporale2.Text = AppContext.Commessa.pageImportazione.txtMarcaTemporale2.Text
			Else
				dtCommessa.Rows(0)(FieldCommessa.Extra2.ToString()) = AppContext.Commessa.pageDettaglio.txtMarcaTemporale2.Text
			End If
			If AppContext.Commessa.pageDettaglio.txtMarcaTemporale3.Text = String.Empty Then
				dtCommessa.Rows(0)(FieldCommessa.Extra3.ToString()) = AppContext.Commessa.pageImportazione.txtMarcaTemporale3.Text
				AppContext.Commessa.pageDettaglio.txtMarcaTemporale3.Text = AppContext.Commessa.pageImportazione.txtMarcaTemporale3.Text
			Else
				dtCommessa.Rows(0)(FieldCommessa.Extra3.ToString()) = AppContext.Commessa.pageDettaglio.txtMarcaTemporale3.Text
			End If
			' The IVA column is filled from the specialised-labour boxes, following the same
			' fallback as above.
			If AppContext.Commessa.pageDettaglio.txtManodoperaSpecializzata.Text = String.Empty Then
				dtCommessa.Rows(0)(FieldCommessa.IVA.ToString()) = AppContext.Commessa.pageImportazione.txtManodoperaSpecializzata.Text
				AppContext.Commessa.pageDettaglio.txtManodoperaSpecializzata.Text = AppContext.Commessa.pageImportazione.txtManodoperaSpecializzata.Text
			Else
				dtCommessa.Rows(0)(FieldCommessa.IVA.ToString()) = AppContext.Commessa.pageDettaglio.txtManodoperaSpecializzata.Text
			End If
			If AppContext.Commessa.pageDettaglio.txtManodoperaComune.Text = String.Empty Then
				dtCommessa.Rows(0)(FieldCommessa.Riduzione.ToString()) = AppContext.Commessa.pageImportazione.txtManodoperaComune.Text
				AppContext.Commessa.pageDettaglio.txtManodoperaComune.Text = AppContext.Commessa.pageImportazione.txtManodoperaComune.Text
			Else
				dtCommessa.Rows(0)(FieldCommessa.Riduzione.ToString()) = AppContext.Commessa.pageDettaglio.txtManodoperaComune.Text
			End If

			' The data source name must equal the dataset name declared in the report, or the
			' report finds no data.
			Dim rd As New ReportDataSource(FieldReportDataSource.A.ToString(), dtCommessa)

			'REPORT - VIEWER
			Me.ReportViewer1.LocalReport.DataSources.Clear()

			Me.ReportViewer1.LocalReport.ReportPath = FieldReportPath.CommessaStampaIntestazione.ToString()

			Me.ReportViewer1.LocalReport.DataSources.Add(rd)

			' Must be True for the report to load an image from a file URI outside the report.
			Me.ReportViewer1.LocalReport.EnableExternalImages = True
			If MainForm2.RecordLocation <> String.Empty Then
				Dim myUri As System.Uri = New Uri(MainForm2.RecordLocation)
				Dim path As String = myUri.AbsoluteUri

				' When the location is empty this parameter is never set, so the report falls back
				' to its own default for LogoPath.
				Dim p1 As New ReportParameter(ReportParameterName.LogoPath.ToString(), path)
				Me.ReportViewer1.LocalReport.SetParameters(p1)
			End If

			Me.ReportViewer1.RefreshReport()
		Catch ex As Exception
			' Errors from building the table, loading the report or setting the parameter all end
			' here; the report is then not refreshed.
			MessageBox.Show(ex_report)
			Dim descrizione As String = ex_report & System.Environment.NewLine & Me.Name
			ActivationState.WriteLogEntry(descrizione)
			ErrorLogger.LogError(descrizione, True)
		End Try
	End Sub
End Class
