' Builds the data for a local RDLC print of the price list grid on PriceListForm and shows it in
' ReportViewer1 when the form loads. Each grid row is copied into a DataTable, and its row type
' decides whether and how it is added. VOCE rows record their number, code, unit and price, and
' the LINEA rows that follow take these values and add to a running total. Report parameters are
' then filled from EntryEditForm, MainForm2, CustomerForm and the briefly shown PrintSettingsForm.
' Any exception is caught, shown as a generic message and logged.
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class ReportForm10

    ''' <summary>
    ''' All work happens in this Load handler, so the report reflects the grid as it is when the
    ''' form opens and is not rebuilt later.
    ''' </summary>
    Private Sub Prezziario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ds As New DataTable
            ' Table columns take the grid column names in grid order, so each cell can be copied
            ' by name; TEXT rows rely on this order because they are filled by position.
            For C As Integer = 0 To AppContext.Forms.PriceListForm.GetItemsGrid().Columns.Count - 1
                ds.Columns.Add(AppContext.Forms.PriceListForm.GetItemsGrid().Columns.Item(C).Name)
            Next
            ' sl counts printed items, where VOCE, ARTICLE, COMPLEX_PRICE and Prodotto rows add
            ' one and LINEA and TEXT rows do not; cont2 numbers VOCE rows only; Quants, codprest,
            ' desmis, quantcheck and Quant hold the latest VOCE's values for the LINEA rows after
            ' it.
            Dim cont As Integer = 1
            Dim sl As Integer = 0
            Dim Quants As String = String.Empty
            Dim codprest As String = String.Empty
            Dim cont2 As Integer = 0
            Dim totcomplexscheda As Decimal = 0
            Dim desmis As String = String.Empty
            Dim quantcheck As String = String.Empty
            Dim Quant As String = String.Empty
            Dim Totale As Decimal = AppContext.Forms.PriceListForm.GetItemsGrid().Columns.Count + 1
            ds.Columns.Add("STAMPA_NUM_VOCE")
            ds.Columns("STAMPA_NUM_VOCE").DataType = GetType(String)
            ' TEXT rows are added by value and never get the per-row number set at the end of the
            ' loop, so they keep this default of "0".
            ds.Columns("STAMPA_NUM_VOCE").DefaultValue = sl.ToString
            ds.Columns.Add("STAMPA_NUM_VOCE_PROGRESSIVO").DefaultValue = cont
            ds.Columns.Add("Quantita")
            ' Typed as Double so LINEA rows can store their converted Quantita_LIST value here.
            ds.Columns("Quantita").DataType = GetType(Double)
            ds.Columns("Quantita").DefaultValue = 0
            ds.Columns.Add(CYConstants.ARTICLE)
            ds.Columns(CYConstants.ARTICLE).DataType = GetType(String)

            ' cls tracks the grid index of the current row, so a VOCE can scan the rows right
            ' after it.
            Dim cls As Integer = 0
            For Each row In AppContext.Forms.PriceListForm.GetItemsGrid().Rows
                Dim newRow As Data.DataRow = ds.NewRow()
                For R As Integer = 0 To AppContext.Forms.PriceListForm.GetItemsGrid().Columns.Count - 1
                    newRow(AppContext.Forms.PriceListForm.GetItemsGrid().Columns.Item(R).Name) = row.Cells(AppContext.Forms.PriceListForm.GetItemsGrid().Columns(R).Name).Value
                Next
                ' A VOCE starts a new group; its number, code and unit stay in effect for the
                ' following LINEA rows until the next VOCE.
                If UCase(row.Cells(CYGridColumn.CYNAME_TIPO).Value) = CYConstants.VOCE Then
                    cont2 = cont2 + 1
                    sl = sl + 1

                    Quants = row.Cells(CYGridColumn.CYNAME_NUM_VOCE).Value

                    codprest = row.Cells(CYGridColumn.CYNAME_CODICE).Value
                    desmis = row.Cells(CYGridColumn.CYNAME_UNITAMISURA).Value

                    newRow(CYGridColumn.CYNAME_QUANTITA) = row.Cells(CYGridColumn.CYNAME_QUANTITA).Value

                    ' Every "." is removed from the price text before it is checked, so "1.250$"
                    ' becomes "1250$".
                    If newRow(CYGridColumn.CYNAME_PREZZO).ToString.Contains(".") Then
                        Quant = Trim(Replace(newRow(CYGridColumn.CYNAME_PREZZO), ".", String.Empty))
                    Else
                        Quant = newRow(CYGridColumn.CYNAME_PREZZO)
                    End If

                    ' A "$" in the price makes the VOCE quantity the sum of its lines: it shows
                    ' "--", and the loop adds the NUMERO of each following LINEA row until the
                    ' next VOCE, so lines with 2 and 3 give 5. If no LINEA follows, "--" stays,
                    ' and the lines get "." as their price.
                    If Quant.ToString.Contains("$") Then
                        quantcheck = "."
                        newRow(CYGridColumn.CYNAME_QUANTITA) = "--"
                        Dim ja As Integer = cls + 1

                        For t As Integer = ja To AppContext.Forms.PriceListForm.GetItemsGrid().Rows.Count - 1
                            If AppContext.Forms.PriceListForm.GetItemsGrid().Rows(t).Cells(CYGridColumn.CYNAME_TIPO).Value = CYConstants.LINEA Then
                                If newRow(CYGridColumn.CYNAME_QUANTITA).ToString = "--" Then
                                    newRow(CYGridColumn.CYNAME_QUANTITA) = 0
                                End If
                                newRow(CYGridColumn.CYNAME_QUANTITA) += CType(Trim(Replace(AppContext.Forms.PriceListForm.GetItemsGrid().Rows(t).Cells(CYGridColumn.CYNAME_NUMERO).Value, ".", String.Empty)), Double)
                            ElseIf AppContext.Forms.PriceListForm.GetItemsGrid().Rows(t).Cells(CYGridColumn.CYNAME_TIPO).Value = CYConstants.VOCE Then
                                Exit For
                            End If
                        Next
                    Else
                        ' Otherwise the unmodified price cell is what the LINEA rows inherit as
                        ' their price.
                        quantcheck = row.Cells(CYConstants.COLUMN_PRICE).Value
                    End If

                    newRow(CYGridColumn.CYNAME_PROGRESSIVO) = cont2
                    ' The row is added before STAMPA_NUM_VOCE is set at the end of the iteration;
                    ' that later assignment still reaches it because newRow is the same DataRow
                    ' now held by the table.
                    ds.Rows.Add(newRow)
                End If

                ' A LINEA row copies the current VOCE's number, code, unit and price so each
                ' printed line stands alone; a LINEA before any VOCE gets empty strings and
                ' progressive 0.
                If UCase(row.Cells(CYGridColumn.CYNAME_TIPO).Value) = CYConstants.LINEA Then

                    newRow(CYGridColumn.CYNAME_PROGRESSIVO) = cont2
                    newRow(CYGridColumn.CYNAME_NUM_VOCE) = Quants
                    newRow(CYGridColumn.CYNAME_CODICE) = codprest

                    newRow(CYGridColumn.CYNAME_UNITAMISURA) = desmis

                    newRow(CYConstants.COLUMN_PRICE) = quantcheck

                    ' Quantita_LIST must exist in the grid and convert to Double, otherwise the
                    ' catch block ends the whole print.
                    newRow("Quantita") = Convert.ToDouble(newRow("Quantita_LIST"))

                    If newRow(CYGridColumn.CYNAME_NUMERO).ToString.Contains(".") Then
                        newRow(CYGridColumn.CYNAME_NUMERO) = CType(Trim(Replace(newRow(CYGridColumn.CYNAME_NUMERO), ".", String.Empty)), Double)
                    End If

                    ' Keeps the part before the first "$": "12$" becomes 12. Quant is a String, so
                    ' it then holds "12" and later lines of the same VOCE skip this split; a bare
                    ' "$" is left as is.
                    If Quant.ToString.Contains("$") And Quant <> "$" Then
                        Quant = CType(Split(Quant, "$", -1)(0), Double)
                    End If

                    ' Only lines whose VOCE has a unit of measure add to the total.
                    If desmis <> String.Empty Then

                        ' An empty quantity counts as 1, so with Quant 12 the line adds 12, while
                        ' a quantity of 3 would add 36.
                        If newRow(CYGridColumn.CYNAME_QUANTITA) = String.Empty Then
                            newRow(CYGridColumn.CYNAME_QUANTITA) = 1
                        End If
                        totcomplexscheda += newRow(CYGridColumn.CYNAME_QUANTITA) * Quant
                    End If
                    ds.Rows.Add(newRow)
                End If

                ' ARTICLE rows count toward sl but are printed only when their image path names an
                ' existing file; the path becomes a file URI for the report's external image.
                If UCase(row.Cells(CYGridColumn.CYNAME_TIPO).Value) = CYConstants.ARTICLE Then
                    sl = sl + 1
                    If row.Cells(CYGridColumn.CYNAME_IMMAGINE).Value <> String.Empty AndAlso File.Exists(row.Cells(CYGridColumn.CYNAME_IMMAGINE).Value) Then
                        newRow(CYGridColumn.CYNAME_NUM_VOCE) = Quants
                        newRow(CYGridColumn.CYNAME_PROGRESSIVO) = cont2
                        newRow(CYGridColumn.CYNAME_CODICE) = String.Empty
                        newRow(CYConstants.ARTICLE) = New Uri(row.Cells(CYGridColumn.CYNAME_IMMAGINE).Value).AbsoluteUri
                        ds.Rows.Add(newRow)
                    End If
                End If

                If UCase(row.Cells(CYGridColumn.CYNAME_TIPO).Value) = CYConstants.TEXT Then
                    ' TEXT rows are added by position, so the text and description land in the
                    ' first two table columns rather than their named ones, and newRow is dropped.
                    ds.Rows.Add(row.Cells(CYGridColumn.CYNAME_TESTO).Value, row.Cells(CYGridColumn.CYNAME_DESCRIZIONE).Value)
                End If

                ' COMPLEX_PRICE rows advance the counters but add no row to the table.
                If UCase(row.Cells(CYGridColumn.CYNAME_TIPO).Value) = CYConstants.COMPLEX_PRICE Then
                    cont = cont + 1
                    sl = sl + 1
                Else
                    cont = cont
                End If

                If UCase(row.Cells(CYGridColumn.CYNAME_TIPO).Value) = CYConstants.Prodotto Then
                    ds.Rows.Add(newRow)
                    sl = sl + 1
                End If

                ' Runs for every grid row, but only rows already added to the table carry the
                ' number into the report.
                newRow("STAMPA_NUM_VOCE") = sl
                cls = cls + 1
            Next


            ' The report's dataset must be named "a" to bind to this table.
            Dim rptDataSource As ReportDataSource = New ReportDataSource("a", ds)
            Me.ReportViewer1.LocalReport.DataSources.Clear()
            ' Relative path, resolved against the process's current directory.
            Me.ReportViewer1.LocalReport.ReportPath = "Stampa\Stampa.rdlc"

            Me.ReportViewer1.LocalReport.DataSources.Add(rptDataSource)
            ' Needed so the file URIs for the logo and article images can be loaded.
            Me.ReportViewer1.LocalReport.EnableExternalImages = True
            ' Each optional parameter is set only when its source has text, so the report's
            ' default applies otherwise.
            If MainForm2.RecordLocation <> String.Empty Then
                Dim LogoImage As String = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim reportParameter As New ReportParameter("imageImpostazioni", LogoImage)
                Me.ReportViewer1.LocalReport.SetParameters(reportParameter)
            End If

            If EntryEditForm._fullTitle <> String.Empty Then
                Dim reportParameter3 As New ReportParameter("LogoImpresaImage", EntryEditForm._fullTitle)
                Me.ReportViewer1.LocalReport.SetParameters(reportParameter3)
            End If

            If AppContext.Forms.EntryEditForm.GetSummaryTextBox().Text <> String.Empty Then
                Dim reportParameter4 As New ReportParameter("NomeAmm", AppContext.Forms.EntryEditForm.GetSummaryTextBox().Text)
                Me.ReportViewer1.LocalReport.SetParameters(reportParameter4)
            End If

            If AppContext.Forms.EntryEditForm.GetNotesTextBox().Text <> String.Empty Then
                Dim reportParameter5 As New ReportParameter("Colore", EntryEditForm._notesText)
                Me.ReportViewer1.LocalReport.SetParameters(reportParameter5)
            End If

            ' CStr formats the date with the current culture before it is passed as text.
            Dim reportParameterAppTextCol As New ReportParameter("AppTextColor", CStr(EntryEditForm._selectedDate))
            Me.ReportViewer1.LocalReport.SetParameters(reportParameterAppTextCol)

            Dim AbstractLoginDialog As String = Nothing
            ' VisibleFalse receives the text "True" when _statusText has text and "False" when it
            ' is empty.
            If EntryEditForm._statusText = String.Empty Then
                AbstractLoginDialog = "False"
            Else
                AbstractLoginDialog = "True"
            End If

            Dim reportParameterLogoVisib As New ReportParameter("VisibleFalse", AbstractLoginDialog)
            Me.ReportViewer1.LocalReport.SetParameters(reportParameterLogoVisib)

            ' The summed line total is passed as text, formatted by CStr with the current culture.
            Dim reportParameter8 As New ReportParameter("CreaImage", CStr(totcomplexscheda))
            Me.ReportViewer1.LocalReport.SetParameters(reportParameter8)

            ' Showing the print settings form runs its Load handler so its font size boxes are
            ' filled; it is hidden at once and closed after they are read.
            AppContext.Forms.PrintSettingsForm.Show()
            AppContext.Forms.PrintSettingsForm.Visible = False

            If AppContext.Forms.PrintSettingsForm.GetBeneficiaryFontSizeTextBox().Text <> String.Empty Then
                Dim reportParameterBechedit As New ReportParameter("BeneficiarioFontSize", (AppContext.Forms.PrintSettingsForm.GetBeneficiaryFontSizeTextBox().Text))
                Me.ReportViewer1.LocalReport.SetParameters(reportParameterBechedit)
            End If

            If AppContext.Forms.PrintSettingsForm.GetWorkFontSizeTextBox().Text <> String.Empty Then
                Dim reportParameterAmmi As New ReportParameter("InterventoFontSize", (AppContext.Forms.PrintSettingsForm.GetWorkFontSizeTextBox().Text))
                Me.ReportViewer1.LocalReport.SetParameters(reportParameterAmmi)
            End If

            If AppContext.Forms.PrintSettingsForm.GetStazzoaeFontSizeTextBox().Text <> String.Empty Then
                Dim reportParameterInter As New ReportParameter("StazzoaeFontSize", (AppContext.Forms.PrintSettingsForm.GetStazzoaeFontSizeTextBox().Text))
                Me.ReportViewer1.LocalReport.SetParameters(reportParameterInter)
            End If

            If AppContext.Forms.PrintSettingsForm.GetDateFontSizeTextBox().Text <> String.Empty Then
                Dim reportParameterData As New ReportParameter("DataDataFontSize", (AppContext.Forms.PrintSettingsForm.GetDateFontSizeTextBox().Text))
                Me.ReportViewer1.LocalReport.SetParameters(reportParameterData)
            End If

            If AppContext.Forms.PrintSettingsForm.GetItemFontSizeTextBox().Text <> String.Empty Then
                Dim reportParameterVoce As New ReportParameter("VoceFontSize", (AppContext.Forms.PrintSettingsForm.GetItemFontSizeTextBox().Text))
                Me.ReportViewer1.LocalReport.SetParameters(reportParameterVoce)
            End If

            If AppContext.Forms.CustomerForm.GetCustomerNumberTextBox().Text <> String.Empty Then
                Dim reportParameterCliente As New ReportParameter("NClienteHText", AppContext.Forms.CustomerForm.GetCustomerNumberTextBox().Text)
                Me.ReportViewer1.LocalReport.SetParameters(reportParameterCliente)
            End If

            AppContext.Forms.PrintSettingsForm.Close()
            ' Rendering starts only after all data and parameters are in place.
            Me.ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Any failure while building the data or the parameters ends here, and only the fixed
            ' message with the form name is logged, not the exception itself.
            MessageBox.Show("Si è verificato un errore durante la creazione della stampa.")
            Dim ms As String = "Si è verificato un errore durante la creazione della stampa." & " ::  " & Me.Name

            ActivationState.WriteLogEntry(ms)
            ErrorLogger.WriteEntryEx(ms, True)
        End Try
    End Sub
End Class
