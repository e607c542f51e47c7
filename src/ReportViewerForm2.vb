''' <summary>
''' Builds and shows an economic analysis report for one chapter of a bill of quantities when the
''' form loads. It reads the chapter number from a combo on GestioneOpere and walks
''' GridEditorForm.MainTable rows up to that level. For each of those rows it finds the "Voce" rows
''' of FrmComputo's dgvComputo grid and of GridEditorForm.ChangeTable with the same description, and
''' copies each match into a new DataTable whose columns mirror the grid plus computed price
''' columns. A grand total over every MainTable row is computed separately. Both feed a local RDLC
''' report, together with header parameters read from FrmPianificazione and GestioneOpere.
''' </summary>
Public Class ReportViewerForm2

    ''' <summary>
    ''' The whole build runs on Load inside one Try, so a missing column, an unparsable price or
    ''' malformed combo text ends in the Catch below and no report is shown.
    ''' </summary>
    Private Sub ReportAnalisiEconomica_Linea_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try


            ' FrmPianificazione is shown, hidden and activated before its text boxes
            ' (txtNumerazione, txtAlberatura, txtCUP, txtCommittente, txtCUI) are read for the
            ' report parameters near the end.
            AppContext.GetIstance.FrmPianificazione.Show()
            AppContext.GetIstance.FrmPianificazione.Visible = False
            AppContext.GetIstance.FrmPianificazione.Activate()


            ' GestioneOpere is hidden, but its YearComboBox and PreviewLabel are still read below.
            AppContext.GetIstance.GestioneOpere.Visible = False


            ' dsApp is the report's row source. Its first columns take the names of dgvComputo's
            ' columns in the same order, so the Item assignments below that use grid column names
            ' (N., Codice, U.M. and the rest) depend on the grid having those columns.
            Dim dsApp As New DataTable

            Dim totColonne As Integer = AppContext.GetIstance.FrmComputo.dgvComputo.Columns.Count - 1
            For Col As Integer = 0 To totColonne
                dsApp.Columns.Add(AppContext.GetIstance.FrmComputo.dgvComputo.Columns(Col).Name)
            Next


            For i = 0 To AppContext.GetIstance.FrmComputo.dgvComputo.Columns.Count - 1
                dsApp.Columns(i).ColumnName = AppContext.GetIstance.FrmComputo.dgvComputo.Columns(i).Name
            Next


            Dim Codice As String = String.Empty
            Dim Descrizione As String = String.Empty
            Dim Posizione As Integer = 0
            Dim IncidenzaSuCapitolo As Double = 0.0
            Dim Percentuale As Double = 0.0
            Dim Composto As Integer


            Dim TipoPrezzo As String = String.Empty

            Dim Colonne As Integer = AppContext.GetIstance.FrmComputo.dgvComputo.Columns.Count + 1


            ' QT, Prezzo, Imp and Incidenza are typed Double with default 0, so a row that never
            ' sets Imp carries 0 and the Prezzo addition below starts from 0. Parent defaults to 1
            ' on every row.
            dsApp.Columns.Add("Parent").DefaultValue = 1
            dsApp.Columns.Add("QT")
            dsApp.Columns("QT").DataType = Type.GetType("System.Double")
            dsApp.Columns("QT").DefaultValue = 0

            dsApp.Columns.Add("Prezzo")
            dsApp.Columns("Prezzo").DataType = Type.GetType("System.Double")
            dsApp.Columns("Prezzo").DefaultValue = 0

            dsApp.Columns.Add("Imp")
            dsApp.Columns("Imp").DataType = Type.GetType("System.Double")
            dsApp.Columns("Imp").DefaultValue = 0


            dsApp.Columns.Add("Incidenza")
            dsApp.Columns("Incidenza").DataType = Type.GetType("System.Double")
            dsApp.Columns("Incidenza").DefaultValue = 0
            dsApp.Columns.Add("Liv")
            dsApp.Columns.Add("Data Type")
            ' Data Type is Int32, so the value copied from MainTable must convert to an integer.
            dsApp.Columns("Data Type").DataType = System.Type.GetType("System.Int32")
            ' Incid. Mano d'Opera is filled below with the grid's or ChangeTable's Codice text,
            ' not with a numeric incidence.
            Dim ColInc = dsApp.Columns.Add("Incid. Mano d'Opera")

            ' The chapter number is the text before the first '-' of YearComboBox, then the piece
            ' after its first '.', converted to Integer. For "1.2-Scavi" that gives "1.2", then
            ' "2", so Capitolo is 2. Text with no '.' before the '-' throws and lands in the
            ' Catch.
            Dim Capitolo As Integer = AppContext.GetIstance.GestioneOpere.YearComboBox.Text.Split("-")(0).Split(".")(1)

            dsApp.Columns("Liv").DefaultValue = Capitolo


            'Cerco le voci del capitolo selezionato 
            For Each dr As DataRow In GridEditorForm.MainTable.Rows

                ' Only MainTable rows whose level is at most the chosen chapter add detail rows.
                ' With Capitolo 2, levels 0, 1 and 2 pass and level 3 is skipped.
                If dr("Liv") <= Capitolo Then

                    For Each row In AppContext.GetIstance.FrmComputo.dgvComputo.Rows

                        ' A grid row matches when it is a "Voce" row and its long description
                        ' equals the MainTable row's Testo. Several grid rows with the same
                        ' description each add their own report row, and a MainTable row with no
                        ' match adds none.
                        If row.Cells("Sezione").Value = "Voce" AndAlso row.Cells("Descr. estesa").Value = dr("Testo") Then

                            Codice = row.Cells("Cod. art.").Value
                            Descrizione = row.Cells("Codice").Value
                            ' Only the part of the grid's Codice before its first '.' is kept, so
                            ' "A12.3" becomes "A12".
                            Descrizione = Descrizione.Split(".")(0)
                            TipoPrezzo = row.Cells("Tipo prezzo").Value
                            ' Posizione is shared by this loop and the ChangeTable loop and is
                            ' never reset, so N. numbers all added rows 1, 2, 3 in the order they
                            ' are added, across every MainTable row.
                            Posizione = Posizione + 1

                            If row.Cells("Composizione").Value Then
                                Composto = 1
                            Else
                                Composto = 0
                            End If

                            ' Verifico se il prezzo è personalizzato o no
                            If row.Cells("PrezzoInEuro").Value <> String.Empty Then
                                ' A non-empty PrezzoInEuro marks a percentage price. Percentuale
                                ' takes that value, and IncidenzaSuCapitolo takes the number
                                ' before '%' in Prezzo unit.; for "5%" that is 5.
                                Percentuale = CDbl(row.Cells("PrezzoInEuro").Value)
                                IncidenzaSuCapitolo = CDbl(Split(row.Cells("Prezzo unit.").Value, "%")(0))
                            Else
                                ' Se è un prezzo accorpato
                                If Not IsNumeric(row.Cells("Prezzo unit.").Value) Then

                                    ' When Prezzo unit. is not numeric and is exactly "%", neither
                                    ' variable is assigned, so both keep the values from the
                                    ' previous matched row, or 0 for the first match.
                                    If row.Cells("Prezzo unit.").Value <> "%" Then
                                        Percentuale = 0
                                        ' A euro amount such as "12 €" has the symbol removed and
                                        ' is trimmed before CDbl, giving 12. CDbl follows the
                                        ' current culture's decimal separator.
                                        IncidenzaSuCapitolo = CDbl(Trim(Replace(row.Cells("Prezzo unit.").Value, "€", String.Empty)))
                                    End If

                                Else
                                    Percentuale = 0
                                    IncidenzaSuCapitolo = row.Cells("Prezzo unit.").Value
                                End If

                            End If

                            Dim NewDR As DataRow = dsApp.NewRow

                            NewDR.Item("Liv") = dr("Liv")
                            NewDR.Item("Data Type") = dr("Data Type")
                            NewDR.Item("Descr. estesa") = dr("Testo")
                            NewDR.Item("N.") = Posizione
                            NewDR.Item("Tipo prezzo") = TipoPrezzo
                            NewDR.Item("Cod. art.") = Codice
                            NewDR.Item("Incid. Mano d'Opera") = Descrizione
                            NewDR.Item("Codice") = dr.Item("Codice")
                            NewDR.Item("Composizione") = Composto
                            NewDR.Item("U.M.") = dr.Item("U.M.")
                            NewDR.Item("Importo") = dr.Item("Importo")
                            NewDR.Item("Note") = dr.Item("Note")
                            NewDR.Item("Categoria") = dr.Item("Categoria")

                            ' With a percentage price, the row holds that percentage of the
                            ' MainTable quantity. Quantità 2000 and Percentuale 5 give Prezzo 100,
                            ' Imp 100 and QT 1. Prezzo starts from its default 0, so the addition
                            ' yields just that amount.
                            If Percentuale <> 0 Then
                                NewDR.Item("Prezzo") = NewDR.Item("Prezzo") + Convert.ToDouble(dr("Quantità")) * Percentuale / 100
                                NewDR.Item("Imp") = Convert.ToDouble(dr("Quantità")) * Percentuale / 100
                                NewDR.Item("QT") = 1

                            Else
                                ' Otherwise the unit price and the real quantity are stored and
                                ' Imp stays at its default 0, so Imp is non-zero only for
                                ' percentage rows.
                                NewDR.Item("Prezzo") = IncidenzaSuCapitolo
                                NewDR.Item("QT") = Convert.ToDouble(dr("Quantità"))
                            End If
                            NewDR.Item("Incidenza") = 0.0

                            dsApp.Rows.Add(NewDR)

                        End If

                    Next


                    ' ChangeTable rows are matched the same way as grid rows. Each match adds
                    ' another report row after the grid's matches for the same MainTable row.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        For Each rowSuper In GridEditorForm.ChangeTable.Rows
                            If rowSuper.Item("Sezione") = "Voce" AndAlso rowSuper.Item("Descr. estesa") = dr("Testo") Then

                                Codice = rowSuper.Item("Cod. art.")
                                ' Here the whole Codice value goes into Incid. Mano d'Opera,
                                ' without the cut at '.' applied to grid rows.
                                Descrizione = rowSuper.Item("Codice")
                                TipoPrezzo = rowSuper.Item("Tipo prezzo")
                                Posizione = Posizione + 1

                                ' Verifico se il prezzo è personalizzato o no
                                If rowSuper("PrezzoInEuro") <> String.Empty Then
                                    Percentuale = CDbl(rowSuper("PrezzoInEuro"))
                                    IncidenzaSuCapitolo = CDbl(Split(rowSuper("Prezzo unit."), "%")(0))
                                Else
                                    ' Se è un prezzo accorpato
                                    If Not IsNumeric(rowSuper("Prezzo unit.")) Then

                                        If rowSuper("Prezzo unit.") <> "%" Then
                                            Percentuale = 0
                                            IncidenzaSuCapitolo = CDbl(Trim(Replace(rowSuper("Prezzo unit."), "€", String.Empty)))
                                        End If

                                    Else
                                        Percentuale = 0
                                        IncidenzaSuCapitolo = rowSuper("Prezzo unit.")
                                    End If

                                End If

                                ' Composizione is compared to True here, while the grid branch
                                ' tests the cell value directly. Either way the report column gets
                                ' 1 or 0.
                                If rowSuper.Item("Composizione") = True Then
                                    Composto = 1
                                Else
                                    Composto = 0
                                End If

                                Dim NewDR As DataRow = dsApp.NewRow

                                NewDR.Item("Liv") = dr("Liv")
                                NewDR.Item("Data Type") = dr("Data Type")
                                NewDR.Item("Descr. estesa") = dr("Testo")
                                NewDR.Item("N.") = Posizione
                                NewDR.Item("Cod. art.") = Codice
                                NewDR.Item("Tipo prezzo") = TipoPrezzo
                                NewDR.Item("Incid. Mano d'Opera") = Descrizione
                                NewDR.Item("Codice") = dr.Item("Codice")
                                NewDR.Item("Composizione") = Composto
                                NewDR.Item("U.M.") = dr.Item("U.M.")
                                NewDR.Item("Importo") = dr.Item("Importo")
                                NewDR.Item("Note") = dr.Item("Note")
                                NewDR.Item("Categoria") = dr.Item("Categoria")

                                If Percentuale <> 0 Then
                                    NewDR.Item("Prezzo") = NewDR.Item("Prezzo") + Convert.ToDouble(dr("Quantità")) * Percentuale / 100
                                    NewDR.Item("Imp") = Convert.ToDouble(dr("Quantità")) * Percentuale / 100
                                    NewDR.Item("QT") = 1

                                Else
                                    NewDR.Item("Prezzo") = IncidenzaSuCapitolo
                                    NewDR.Item("QT") = Convert.ToDouble(dr("Quantità"))
                                End If


                                ' Incidenza is not set in this branch, so it keeps its column
                                ' default of 0, the same value the grid branch assigns.
                                dsApp.Rows.Add(NewDR)

                            End If

                        Next

                    End If
                End If
            Next


            ' The grand total covers every MainTable row with no level filter, so it can include
            ' rows outside the chosen chapter.
            Dim ImportoTotaleFinale As Double = 0.0

            For Each row In GridEditorForm.MainTable.Rows

                ' A "%" price adds that percentage of the quantity: "5%" with Quantità 2000 adds
                ' 100.
                If row.Item("Prezzo unit.").Contains("%") Then
                    ImportoTotaleFinale = ImportoTotaleFinale + CDbl(Split(row.Item("Prezzo unit."), "%")(0)) * row.Item("Quantità") / 100

                ElseIf row("Prezzo unit.").EndsWith("€") Then
                    ' A price ending in "€" adds the stripped amount times the quantity: "10 €"
                    ' with Quantità 3 adds 30.
                    ImportoTotaleFinale = ImportoTotaleFinale + CDbl(Trim(Replace(row("Prezzo unit."), "€", String.Empty))) * row.Item("Quantità")

                Else


                    ' Any other price is multiplied as it stands, so a non-numeric value without
                    ' "%" or a trailing "€" throws and reaches the Catch.
                    ImportoTotaleFinale = ImportoTotaleFinale + row("Prezzo unit.") * row.Item("Quantità")

                End If

            Next

            ' The data source name "dsComputo" must match the dataset name the RDLC file declares,
            ' or the report cannot bind dsApp.
            Dim reportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource("dsComputo", dsApp)

            Dim ImportoTotale As String = AppContext.GetIstance.GestioneOpere.PreviewLabel.Text

            ' Existing sources are cleared before the new one is added, so the report binds only
            ' dsApp.
            ReportViewer.LocalReport.DataSources.Clear()

            ReportViewer.LocalReport.ReportPath = "AnalisiEconomicaCapitolo.rdlc"

            ReportViewer.LocalReport.DataSources.Add(reportDataSource1)
            ' External images are enabled so the Logo parameter's file URI, set below, can be
            ' displayed.
            ReportViewer.LocalReport.EnableExternalImages = True


            ' The "Data Type" and "indirizzo" parameters both receive PreviewLabel's text.
            Dim Parametro0 As New Microsoft.Reporting.WinForms.ReportParameter("Data Type", ImportoTotale)
            ReportViewer.LocalReport.SetParameters(Parametro0)

            Dim Parametro10 As New Microsoft.Reporting.WinForms.ReportParameter("livellocombo", CStr(Capitolo))
            ReportViewer.LocalReport.SetParameters(Parametro10)

            ' titolocontratto is the string form of EntryEditForm._selectedDate.
            Dim Parametro1 As New Microsoft.Reporting.WinForms.ReportParameter("titolocontratto", CStr(EntryEditForm._selectedDate))
            ReportViewer.LocalReport.SetParameters(Parametro1)
            Dim Parametro4 As New Microsoft.Reporting.WinForms.ReportParameter("indirizzo", AppContext.GetIstance.GestioneOpere.PreviewLabel.Text)
            ReportViewer.LocalReport.SetParameters(Parametro4)
            ' CStr formats the total with the current culture, so the decimal separator in the
            ' report follows the machine's settings.
            Dim Parametro6 As New Microsoft.Reporting.WinForms.ReportParameter("ImportoTotale", CStr(ImportoTotaleFinale))
            ReportViewer.LocalReport.SetParameters(Parametro6)

            If MainForm2.RecordLocation <> String.Empty Then
                Dim LogoAzienda = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim ParametroAzienda As New Microsoft.Reporting.WinForms.ReportParameter("Logo", LogoAzienda)
                ReportViewer.LocalReport.SetParameters(ParametroAzienda)
            End If

            ' The numerazioneAtto, numerazioneAttiVari and CUP parameters are set only when their
            ' text box has text; otherwise they are left unset here.
            If AppContext.GetIstance.FrmPianificazione.txtNumerazione.Text <> String.Empty Then
                Dim Parametro3 As New Microsoft.Reporting.WinForms.ReportParameter("numerazioneAtto", AppContext.GetIstance.FrmPianificazione.txtNumerazione.Text)
                ReportViewer.LocalReport.SetParameters(Parametro3)
            End If

            If AppContext.GetIstance.FrmPianificazione.txtAlberatura.Text <> String.Empty Then
                Dim Parametro2 As New Microsoft.Reporting.WinForms.ReportParameter("numerazioneAttiVari", AppContext.GetIstance.FrmPianificazione.txtAlberatura.Text)
                ReportViewer.LocalReport.SetParameters(Parametro2)
            End If

            If AppContext.GetIstance.FrmPianificazione.txtCUP.Text <> String.Empty Then
                Dim Parametro7 As New Microsoft.Reporting.WinForms.ReportParameter("CUP", AppContext.GetIstance.FrmPianificazione.txtCUP.Text)
                ReportViewer.LocalReport.SetParameters(Parametro7)
            End If

            ' Committente and CUI are set even when their text is empty. ComputoMetrico takes the
            ' same txtCUI text as CUI.
            Dim parametro8 As New Microsoft.Reporting.WinForms.ReportParameter("Committente", AppContext.GetIstance.FrmPianificazione.txtCommittente.Text)
            ReportViewer.LocalReport.SetParameters(parametro8)
            Dim parametro9 As New Microsoft.Reporting.WinForms.ReportParameter("CUI", AppContext.GetIstance.FrmPianificazione.txtCUI.Text)
            ReportViewer.LocalReport.SetParameters(parametro9)

            Dim parametro11 As New Microsoft.Reporting.WinForms.ReportParameter("ComputoMetrico", AppContext.GetIstance.FrmPianificazione.txtCUI.Text)
            ReportViewer.LocalReport.SetParameters(parametro11)

            ' RefreshReport renders the report once all data and parameters are in place.
            ReportViewer.RefreshReport()

        Catch ex As Exception

            ' Every failure shows the same generic message. The log text is that message plus the
            ' form's Name, and it is passed to both ActivationState.WriteLogEntry and
            ' ErrorLogger.WriteCrashFileLog.
            MessageBox.Show("Attenzione, contattare il manutentore.")
            Dim GestioneCrash = "Attenzione, contattare il manutentore." & vbNewLine & Me.Name
            ActivationState.WriteLogEntry(GestioneCrash)
            ErrorLogger.WriteCrashFileLog(GestioneCrash, True)
        End Try

    End Sub


End Class
