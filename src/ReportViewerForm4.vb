''' <summary>
''' Builds and shows a price-list report for one chapter when the form loads. It takes the MainTable
''' rows of GridEditorForm whose NumeroCapitolo equals the chapter number read from
''' EntryEditForm.YearComboBox. It matches each row first against article rows of
''' GCPrezziario.TreeListView1, then against GridEditorForm.ChangeTable, and merges repeated codes
''' into one row of a local DataTable. Next it sums a price-times-quantity total over every
''' MainTable row up to and including that chapter. Finally it binds the table to the RDLC report
''' and sets parameters taken from EntryEditForm, MainForm2 and the hidden ReportElencoPrezzi_old
''' form.
''' </summary>
Public Class ReportViewerForm4

    ''' <summary>
    ''' The whole build runs in one Try, so a failed conversion or a missing column anywhere stops
    ''' the work and leaves the report unrefreshed; the Catch shows a message and writes the
    ''' exception to both logs.
    ''' </summary>
    Private Sub ReportElencoPrezzi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' ReportElencoPrezzi_old is opened and then hidden rather than never shown; its text
            ' boxes are read only at the end, where they supply the optional header parameters.
            ReportElencoPrezzi_old.Show()
            ReportElencoPrezzi_old.Visible = False
            ReportElencoPrezzi_old.Activate()

            ' The entry form is hidden but not closed: its YearComboBox, PreviewLabel and
            ' _selectedDate are still read further down.
            EntryEditForm.Visible = False

            ' dtEP takes one column per tree column, named after the column's Name, so the later
            ' writes to colCodice, colDescrizione, colUM, colOpere and NumeroFase land on these
            ' columns; a name missing from the tree makes those writes throw into the Catch.
            Dim dtEP As New DataTable
            For ii As Integer = 0 To GCPrezziario.TreeListView1.Columns.Count - 1
                dtEP.Columns.Add(GCPrezziario.TreeListView1.Columns(ii).Name)
            Next
            For ii As Integer = 0 To GCPrezziario.TreeListView1.Columns.Count - 1
                dtEP.Columns(ii).ColumnName = GCPrezziario.TreeListView1.Columns(ii).Name
            Next
            Dim descArt As String = String.Empty
            Dim unMisArt As String = String.Empty

            ' contArt is never reset, so it counts every article match over all chapter rows and
            ' both sources; a new row stores the count at the moment it is created as NumeroFase,
            ' e.g. the first match gives 1 and the third match gives 3.
            Dim contArt As Integer = 0
            ' valoreFase and prezzoArt keep their values from one match to the next; when
            ' colPrezzo is exactly "%" with no percentage, valoreFase keeps the previous article's
            ' value.
            Dim valoreFase As Double = 0
            Dim prezzoTot As Double = 0
            Dim prezzoArt As Double
            Dim totaleCapitolo As Double

            Dim fase As Integer

            Dim totCol As Integer = GCPrezziario.TreeListView1.Columns.Count + 1

            ' Every row gets SelectedRevert = 1 through the default, because no code below writes
            ' it.
            dtEP.Columns.Add("SelectedRevert").DefaultValue = 1

            ' Prezzo holds the summed quantity for ordinary articles and the fixed value 1 for
            ' percentage articles.
            dtEP.Columns.Add("Prezzo")
            dtEP.Columns("Prezzo").DataType() = System.Type.GetType("System.Double")
            dtEP.Columns("Prezzo").DefaultValue = 0
            ' PrezzoRif holds the unit price for ordinary articles, or Quantita times percentage
            ' divided by 100, summed, for percentage articles.
            dtEP.Columns.Add("PrezzoRif")

            dtEP.Columns(("PrezzoRif")).DataType() = System.Type.GetType("System.Double")
            dtEP.Columns(("PrezzoRif")).DefaultValue = 0
            ' PrezzoRifFase is the same figure as PrezzoRif for ordinary articles, but only the
            ' latest Quantita times percentage / 100 for percentage articles.
            dtEP.Columns.Add(("PrezzoRifFase"))


            dtEP.Columns(("PrezzoRifFase")).DataType() = System.Type.GetType("System.Double")
            dtEP.Columns(("PrezzoRifFase")).DefaultValue = 0

            ' PrezzoTot is the total Quantita of the same article in chapters numbered below the
            ' current one.
            dtEP.Columns.Add("PrezzoTot")

            dtEP.Columns(("PrezzoTot")).DataType() = System.Type.GetType("System.Double")
            dtEP.Columns(("PrezzoTot")).DefaultValue = 0
            dtEP.Columns.Add("NumeroCapitolo")

            dtEP.Columns.Add("descCapitolo")
            dtEP.Columns(("descCapitolo")).DataType() = System.Type.GetType("System.String")

            dtEP.Columns.Add("IsMilestone")

            ' The chapter number is the part after the first "." in the text before the first "-",
            ' converted to Integer; e.g. "1.3-Scavi" gives "1.3", then "3", then 3. Text with no
            ' "." makes index 1 throw.
            Dim capitoloArt As Integer = EntryEditForm.YearComboBox.Text.Split(New Char() {"-"c})(0).Split(New Char() {"."c})(1)


            ' New rows pick up the chapter number by default, although both passes below also set
            ' it from the source row.
            dtEP.Columns(("NumeroCapitolo")).DefaultValue = capitoloArt

            ' Only rows of the selected chapter feed dtEP; every other chapter is used only for
            ' PrezzoTot and for the total.
            For Each row As DataRow In GridEditorForm.MainTable.Rows


                If row(("NumeroCapitolo")) = capitoloArt Then

                    ' Every tree row is scanned for each MainTable row, and a row counts as a
                    ' match only when Tipo is "Articolo" and colCodice equals the row's Articolo.
                    For Each rowTree In GCPrezziario.TreeListView1.Rows

                        If rowTree.SubItems("Tipo").Text = "Articolo" AndAlso rowTree.SubItems("colCodice").Text = row("Articolo") Then
                            descArt = rowTree.SubItems("colDescrizione").Text
                            unMisArt = rowTree.SubItems("colUM").Text
                            contArt = contArt + 1
                            ' A price comes in three forms: a filled colPercentuale makes
                            ' prezzoArt that percentage and takes valoreFase from the text before
                            ' "%"; a non-numeric colPrezzo has "€" stripped, e.g. "€ 12" gives 12;
                            ' a numeric colPrezzo is used as it is.
                            If rowTree.SubItems("colPercentuale").Text <> String.Empty Then
                                prezzoArt = rowTree.SubItems("colPercentuale").Text
                                valoreFase = Split(rowTree.SubItems("colPrezzo").Text, "%")(0)
                            ElseIf Not IsNumeric(rowTree.SubItems("colPrezzo").Text) Then
                                prezzoArt = 0
                                If rowTree.SubItems("colPrezzo").Text <> "%" Then
                                    valoreFase = Trim(Replace(rowTree.SubItems("colPrezzo").Text, "€", String.Empty))
                                End If
                            Else
                                prezzoArt = 0
                                valoreFase = rowTree.SubItems("colPrezzo").Text
                            End If
                            ' The colOpere text is converted to Boolean and stored as 1 or 0 in
                            ' fase.
                            If rowTree.SubItems("colOpere").Text Then
                                fase = 1
                            Else
                                fase = 0
                            End If

                            Dim trovato As Boolean = False

                            ' The lookup is by chapter and code, so a code met again in the same
                            ' chapter updates its existing row instead of adding a second one.
                            For Each row1 As DataRow In dtEP.Rows
                                If row1("NumeroCapitolo") = row("NumeroCapitolo") And row1("colCodice") = row("Articolo") Then
                                    trovato = True
                                    ' A non-zero prezzoArt marks a percentage article; e.g.
                                    ' quantities 200 and 300 at 10 percent give PrezzoRif 20 then
                                    ' 50, while PrezzoRifFase ends at 30 and Prezzo stays 1.
                                    If prezzoArt <> 0 Then
                                        row1("PrezzoRif") += ((System.Convert.ToDouble(row("Quantita"))) * prezzoArt) / 100
                                        row1("PrezzoRifFase") = ((System.Convert.ToDouble(row("Quantita"))) * prezzoArt) / 100
                                        row1("Prezzo") = 1

                                        ' PrezzoTot is recomputed from scratch on each merge by
                                        ' summing Quantita of MainTable rows with the same code
                                        ' and a lower chapter number; e.g. at chapter 3,
                                        ' quantities 4 in chapter 1 and 6 in chapter 2 give 10.
                                        prezzoTot = 0
                                        For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                            If row4("Articolo") = row1("colCodice") And row4("NumeroCapitolo") < row1("NumeroCapitolo") Then
                                                prezzoTot += (row4("Quantita"))
                                            End If
                                        Next
                                        row1("PrezzoTot") = prezzoTot
                                    Else
                                        ' For ordinary articles the unit price is overwritten with
                                        ' the latest valoreFase while Prezzo accumulates quantity;
                                        ' e.g. quantities 2 and 5 give Prezzo 7.
                                        row1("PrezzoRif") = valoreFase
                                        row1("PrezzoRifFase") = row1("PrezzoRif")
                                        row1("Prezzo") += System.Convert.ToDouble((row("Quantita")))
                                        prezzoTot = 0
                                        For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                            If row4("Articolo") = row1("colCodice") And row4("NumeroCapitolo") < row1("NumeroCapitolo") Then
                                                prezzoTot += (row4("Quantita"))
                                            End If
                                        Next
                                        row1("PrezzoTot") = prezzoTot
                                    End If
                                End If
                            Next
                            ' No row with this chapter and code exists yet, so one is created from
                            ' the source row and the values just read from the tree.
                            If trovato = False Then
                                Dim rigaNew As DataRow = dtEP.NewRow()

                                rigaNew(("NumeroCapitolo")) = row(("NumeroCapitolo"))
                                rigaNew(("descCapitolo")) = row(("descCapitolo"))

                                rigaNew(("colCodice")) = row(("Articolo"))
                                rigaNew(("NumeroFase")) = contArt
                                rigaNew(("colDescrizione")) = descArt
                                rigaNew(("colUM")) = unMisArt
                                ' PrezzoRif and Prezzo are set first for the ordinary case and
                                ' then overwritten when the article is a percentage one.
                                rigaNew(("PrezzoRif")) = valoreFase

                                rigaNew(("Prezzo")) = System.Convert.ToDouble(row(("Quantita")))

                                If prezzoArt <> 0 Then
                                    rigaNew(("PrezzoRif")) = (System.Convert.ToDouble(row(("Quantita"))) * prezzoArt) / 100
                                    rigaNew(("PrezzoRifFase")) = (System.Convert.ToDouble(row(("Quantita"))) * prezzoArt) / 100
                                    rigaNew(("Prezzo")) = 1
                                    ' colOpere stores fase as 0 or 1.
                                    rigaNew(("colOpere")) = fase
                                    prezzoTot = 0
                                    For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                        If row4("Articolo") = rigaNew("colCodice") And row4("NumeroCapitolo") < rigaNew("NumeroCapitolo") Then
                                            prezzoTot += (row4("Quantita"))
                                        End If
                                    Next
                                    rigaNew(("PrezzoTot")) = prezzoTot
                                Else
                                    rigaNew(("colOpere")) = fase
                                    ' PrezzoRifFase copies the unit price just assigned to
                                    ' PrezzoRif.
                                    rigaNew("PrezzoRifFase") = rigaNew("PrezzoRif")
                                    prezzoTot = 0
                                    For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                        If row4("Articolo") = rigaNew("colCodice") And row4("NumeroCapitolo") < rigaNew("NumeroCapitolo") Then
                                            prezzoTot += (row4("Quantita"))
                                        End If
                                    Next
                                    rigaNew(("PrezzoTot")) = prezzoTot
                                End If

                                dtEP.Rows.Add(rigaNew)
                            End If
                        End If
                    Next


                    ' The second pass applies the same price rules to ChangeTable entries for the
                    ' same code. Because the lookup is by chapter and code, an article already
                    ' added from the tree is merged into that row.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                        For Each row2 In GridEditorForm.ChangeTable.Rows
                            If row2.Item("Tipo") = "Articolo" AndAlso row2.Item("colCodice") = row("Articolo") Then
                                descArt = row2.Item("colDescrizione")
                                unMisArt = row2.Item("colUM")
                                contArt = contArt + 1
                                ' ChangeTable fields are read straight from the DataRow, so
                                ' colPercentuale and colPrezzo must hold text that compares with
                                ' String.Empty and splits on "%".
                                If row2("colPercentuale") <> String.Empty Then
                                    prezzoArt = row2("colPercentuale")
                                    valoreFase = Split(row2("colPrezzo"), "%")(0)
                                ElseIf Not IsNumeric(row2("colPrezzo")) Then
                                    prezzoArt = 0
                                    If row2("colPrezzo") <> "%" Then
                                        valoreFase = Trim(Replace(row2("colPrezzo"), "€", String.Empty))
                                    End If
                                Else
                                    prezzoArt = 0
                                    valoreFase = row2("colPrezzo")
                                End If

                                ' Here colOpere is compared with True directly, and the result is
                                ' again stored as 1 or 0.
                                If row2.Item("colOpere") = True Then
                                    fase = 1
                                Else
                                    fase = 0
                                End If

                                Dim trovato As Boolean = False
                                ' The lookup and merge follow the same rules as the tree pass,
                                ' with percentage rows summing PrezzoRif and ordinary rows adding
                                ' Quantita to Prezzo.
                                For Each row1 As DataRow In dtEP.Rows
                                    If row1("NumeroCapitolo") = row("NumeroCapitolo") And row1("colCodice") = row("Articolo") Then
                                        trovato = True
                                        If prezzoArt <> 0 Then
                                            row1("PrezzoRif") += ((System.Convert.ToDouble(row(("Quantita"))) * prezzoArt) / 100)
                                            row1("PrezzoRifFase") = ((System.Convert.ToDouble(row(("Quantita"))) * prezzoArt) / 100)
                                            row1("Prezzo") = 1

                                            prezzoTot = 0
                                            For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                                If row4("Articolo") = row1("colCodice") And row4("NumeroCapitolo") < row1("NumeroCapitolo") Then
                                                    prezzoTot += (row4("Quantita"))
                                                End If
                                            Next
                                            row1("PrezzoTot") = prezzoTot
                                        Else
                                            row1("PrezzoRif") = valoreFase
                                            row1("PrezzoRifFase") = row1("PrezzoRif")
                                            row1("Prezzo") += System.Convert.ToDouble((row(("Quantita"))))

                                            prezzoTot = 0
                                            For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                                If row4("Articolo") = row1("colCodice") And row4("NumeroCapitolo") < row1("NumeroCapitolo") Then
                                                    prezzoTot += (row4("Quantita"))
                                                End If
                                            Next
                                            row1("PrezzoTot") = prezzoTot
                                        End If
                                    End If
                                Next
                                ' A code found only in ChangeTable gets its row here, numbered
                                ' with the current contArt.
                                If trovato = False Then
                                    Dim rigaNew As DataRow = dtEP.NewRow()
                                    rigaNew(("NumeroCapitolo")) = row(("NumeroCapitolo"))
                                    rigaNew(("descCapitolo")) = row(("descCapitolo"))

                                    rigaNew(("colCodice")) = row(("Articolo"))
                                    rigaNew(("NumeroFase")) = contArt
                                    rigaNew(("colDescrizione")) = descArt
                                    rigaNew(("colUM")) = unMisArt
                                    rigaNew(("PrezzoRif")) = valoreFase


                                    rigaNew(("Prezzo")) = System.Convert.ToDouble(row(("Quantita")))

                                    If prezzoArt <> 0 Then
                                        rigaNew(("PrezzoRif")) = (System.Convert.ToDouble(row(("Quantita"))) * prezzoArt) / 100
                                        rigaNew(("PrezzoRifFase")) = (System.Convert.ToDouble(row(("Quantita"))) * prezzoArt) / 100
                                        rigaNew(("Prezzo")) = 1
                                        rigaNew(("colOpere")) = fase
                                        prezzoTot = 0
                                        For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                            If row4("Articolo") = rigaNew("colCodice") And row4("NumeroCapitolo") < rigaNew("NumeroCapitolo") Then
                                                prezzoTot += (row4("Quantita"))
                                            End If
                                        Next
                                        rigaNew(("PrezzoTot")) = prezzoTot
                                    Else
                                        rigaNew(("PrezzoRifFase")) = rigaNew(("PrezzoRif"))
                                        rigaNew(("colOpere")) = fase

                                        prezzoTot = 0
                                        For Each row4 As DataRow In GridEditorForm.MainTable.Rows
                                            If row4("Articolo") = rigaNew("colCodice") And row4("NumeroCapitolo") < rigaNew("NumeroCapitolo") Then
                                                prezzoTot += (row4("Quantita"))
                                            End If
                                        Next
                                        rigaNew(("PrezzoTot")) = prezzoTot
                                    End If

                                    dtEP.Rows.Add(rigaNew)
                                End If
                            End If
                        Next
                    End If

                End If
            Next

            ' The total runs over all MainTable rows up to and including the chapter, whatever the
            ' article. Because "%" is tested before "€", a price such as "10%" with quantity 200
            ' adds 20, "€ 5" with 3 adds 15 and plain "4" with 2 adds 8, giving 43.
            For Each row1 In GridEditorForm.MainTable.Rows
                If row1.Item(("NumeroCapitolo")) <= capitoloArt Then
                    If row1.Item(("colPrezzo")).Contains("%") Then
                        totaleCapitolo += CDbl(Split(row1.Item(("colPrezzo")), "%")(0)) * row1.Item(("Quantita")) / 100
                    ElseIf row1(("colPrezzo")).StartsWith("€") Then
                        totaleCapitolo += CDbl(Trim(Replace(row1(("colPrezzo")), "€", String.Empty))) * row1.Item(("Quantita"))
                    Else
                        totaleCapitolo += row1(("colPrezzo")) * row1.Item(("Quantita"))
                    End If
                End If
            Next

            '####################################################################################################################################################################
            '####################################################################################################################################################################
            '####################################################################################################################################################################
            Dim src As New Microsoft.Reporting.WinForms.ReportDataSource("dsReportPrezzi", dtEP)
            Dim objectArticolo As String

            objectArticolo = EntryEditForm.PreviewLabel.Text
            ' Sources are cleared before the new one is added, so only dtEP is bound; its name
            ' "dsReportPrezzi" must match the dataset declared in the RDLC file, whose path is
            ' relative to the working directory.
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.ReportPath = "Report/ReportElencoPrezzi.rdlc"
            ReportViewer1.LocalReport.DataSources.Add(src)
            ' External images must be enabled for the report to load the logo from the file URI
            ' passed below.
            ReportViewer1.LocalReport.EnableExternalImages = True
            ' PreviewLabel's text is sent both as descCapitolo and, further down, as fase.
            Dim par0 As New Microsoft.Reporting.WinForms.ReportParameter("descCapitolo", objectArticolo)
            ReportViewer1.LocalReport.SetParameters(par0)
            Dim par1 As New Microsoft.Reporting.WinForms.ReportParameter("numCapitolo", capitoloArt)
            ReportViewer1.LocalReport.SetParameters(par1)
            ' The title is the selected date turned into text by CStr, so its format follows the
            ' current culture.
            Dim par2 As New Microsoft.Reporting.WinForms.ReportParameter("titolo", CStr(EntryEditForm._selectedDate))
            ReportViewer1.LocalReport.SetParameters(par2)
            Dim par3 As New Microsoft.Reporting.WinForms.ReportParameter("fase", EntryEditForm.PreviewLabel.Text)
            ReportViewer1.LocalReport.SetParameters(par3)

            ' The total is passed as text through CStr, so its decimal separator follows the
            ' current culture.
            Dim par4 As New Microsoft.Reporting.WinForms.ReportParameter("Tot", CStr(totaleCapitolo))
            ReportViewer1.LocalReport.SetParameters(par4)
            ' The logo is sent only when RecordLocation is non-empty, as an absolute URI built
            ' from that path.
            If Not (MainForm2.RecordLocation = String.Empty) Then
                Dim logoP As String = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim par5 As New Microsoft.Reporting.WinForms.ReportParameter("logo", logoP)
                ReportViewer1.LocalReport.SetParameters(par5)
            End If
            ' Optional parameters are set only when their box is non-empty, so an empty box leaves
            ' the RDLC default in place.
            If Not ReportElencoPrezzi_old.TextBox21.Text = String.Empty Then
                Dim Par13 As New Microsoft.Reporting.WinForms.ReportParameter("indirizzoComm", ReportElencoPrezzi_old.TextBox21.Text)
                ReportViewer1.LocalReport.SetParameters(Par13)
            End If
            If Not ReportElencoPrezzi_old.PrefissoNumerazione.Text = String.Empty Then
                Dim par14 As New Microsoft.Reporting.WinForms.ReportParameter("protocolloGiorn", ReportElencoPrezzi_old.PrefissoNumerazione.Text)
                ReportViewer1.LocalReport.SetParameters(par14)
            End If
            If Not ReportElencoPrezzi_old.TextBox27.Text = String.Empty Then
                ' The numeric boxes go through CDbl and back to text, so non-numeric input throws
                ' into the Catch before the report is refreshed.
                Dim par15 As New Microsoft.Reporting.WinForms.ReportParameter("alq_sic", CStr(CDbl(ReportElencoPrezzi_old.TextBox27.Text)))
                ReportViewer1.LocalReport.SetParameters(par15)
            End If
            If Not ReportElencoPrezzi_old.TextBox19.Text = String.Empty Then
                Dim par7 As New Microsoft.Reporting.WinForms.ReportParameter("cauzione", CStr(CDbl(ReportElencoPrezzi_old.TextBox19.Text)))
                ReportViewer1.LocalReport.SetParameters(par7)
            End If
            If Not ReportElencoPrezzi_old.TextBox22.Text = String.Empty Then
                Dim par8 As New Microsoft.Reporting.WinForms.ReportParameter("extraRibasso", CStr(CDbl(ReportElencoPrezzi_old.TextBox22.Text)))
                ReportViewer1.LocalReport.SetParameters(par8)
            End If
            If Not ReportElencoPrezzi_old.NumericUpDown1.Text = String.Empty Then
                Dim par9 As New Microsoft.Reporting.WinForms.ReportParameter("alq_utile", CStr(CDbl(ReportElencoPrezzi_old.NumericUpDown1.Text)))
                ReportViewer1.LocalReport.SetParameters(par9)
            End If
            If Not ReportElencoPrezzi_old.TextBox20.Text = String.Empty Then
                Dim par6 As New Microsoft.Reporting.WinForms.ReportParameter("extraExtra", ReportElencoPrezzi_old.TextBox20.Text)
                ReportViewer1.LocalReport.SetParameters(par6)
            End If

            ' These three parameters are always set, even with empty text.
            Dim par16 As New Microsoft.Reporting.WinForms.ReportParameter("stazAppaltante", ReportElencoPrezzi_old.TextBox18.Text)
            ReportViewer1.LocalReport.SetParameters(par16)
            Dim par17 As New Microsoft.Reporting.WinForms.ReportParameter("tipoAppalto", ReportElencoPrezzi_old.TextBox23.Text)
            ReportViewer1.LocalReport.SetParameters(par17)
            Dim par18 As New Microsoft.Reporting.WinForms.ReportParameter("tipoContratto", ReportElencoPrezzi_old.TextBox23.Text)
            ReportViewer1.LocalReport.SetParameters(par18)

            ' Rendering happens only here, after the data source and every parameter are in place.
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' The message gives only a title; the full exception text and the form's Name go to
            ' ActivationState's log and to ErrorLogger.
            MessageBox.Show("Report Prezzi")
            Dim strErr = "Report Prezzi" & vbCr & ex.ToString() & vbCr & Name
            ActivationState.WriteLogEntry(strErr)
            ErrorLogger.Scrivi(strErr, True)
        End Try
    End Sub
End Class
