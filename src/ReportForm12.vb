' Fills a local RDLC report in this form's viewer when the form loads, using the archive table
' held by GridEditorForm and text boxes on the certificate and price-list forms of the MDI parent.
' A current year is read from the price-list text, and the archive row whose EraP equals it
' supplies most report parameters. Two more passes over all rows sum Giac and cod1 by year for the
' totals. The certificate form is opened hidden before its fields are read. The price-list form is
' hidden and is shown again only when no price list is set.
Imports Microsoft.Reporting.WinForms

Public Class ReportForm12
    ''' <summary>
    ''' Runs on the form's own Load event, so the report is built once, before the form first
    ''' appears.
    ''' </summary>
    Private Sub FormStp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Showing, then hiding and activating, the certificate form makes it exist without
            ' being seen, so its text boxes can be read further down.
            AppContext.PrjMdiForm.FormCertificato.Show()
            AppContext.PrjMdiForm.FormCertificato.Visible = False
            AppContext.PrjMdiForm.FormCertificato.Activate()
            AppContext.PrjMdiForm.FormPrezzari.Visible = False
            ' The name "DataSet1" must match the dataset name inside the RDLC file, or the report
            ' cannot bind the archive rows.
            Dim rds As New ReportDataSource("DataSet1", GridEditorForm.ArchiveTable)
            Me.ReportViewer1.LocalReport.DataSources.Clear()
            Me.ReportViewer1.LocalReport.ReportPath = "Stp/rpt/Crtf04.rdlc"
            Me.ReportViewer1.LocalReport.DataSources.Add(rds)
            ' External images must be enabled for the "logo" parameter below, which points the
            ' report at a file URI.
            Me.ReportViewer1.LocalReport.EnableExternalImages = True
            ' The price-list text is checked before the year is parsed out of it, since the parse
            ' needs that text.
            If AppContext.PrjMdiForm.FormPrezzari.TxtPrezzario.Text = String.Empty Then
                MsgBox("Per visualizzare il documento è necessario associarvi almeno un prezzario!", , "Errore")
                AppContext.PrjMdiForm.FormPrezzari.Visible = True
                Me.Close()
                Exit Sub
            End If
            ' The year is the part before the first "-", then the piece after its first "."; for
            ' example "ABC.2023-1" gives 2023. Text without a "." throws, and the Catch block
            ' handles it.
            Dim annoCorrente As Integer = AppContext.PrjMdiForm.FormPrezzari.TxtPrezzario.Text.Split("-")(0).Split(".")(1)
            Dim Row As Object
            ' Holds CosP of the last matching row and stays 0 when no row's EraP equals the year;
            ' the totals after the loop use it.
            Dim Manodopera As Double = 0
            ' Every row matching the year sets the whole parameter set, so with several matches
            ' the values from the last one remain.
            For Each Row In GridEditorForm.ArchiveTable.Rows
                If Row("EraP") = annoCorrente Then
                    Dim repPar_anno As New ReportParameter("anno", CInt(Row("EraP")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_anno)
                    Dim repPar_dataPrez As New ReportParameter("dataPrez", CDate(Row("DatP")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_dataPrez)
                    Dim numGgVal As String = AppContext.PrjMdiForm.FormCertificato.TxtGiorni.Text
                    ' An empty days field counts as 30; a DatP of 1 March then gives 31 March for
                    ' dataPrezDopo.
                    If numGgVal = String.Empty Then numGgVal = "30"
                    Dim repPar_dataPrezDopo As New ReportParameter("dataPrezDopo", CDate(Row("DatP")).AddDays(CInt(numGgVal)))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_dataPrezDopo)
                    ' Dots are removed as thousands separators before CDbl, so under a
                    ' comma-decimal culture "1.234,50" becomes 1234.5; an empty box makes CDbl
                    ' throw.
                    Dim repPar_computo As New ReportParameter("computo", CDbl(Trim(Replace(AppContext.PrjMdiForm.FormCertificato.TxtComputo.Text, ".", String.Empty))))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_computo)
                    Dim repPar_contabilita As New ReportParameter("contabilita", CDbl(Trim(Replace(AppContext.PrjMdiForm.FormCertificato.TxtContabilita.Text, ".", String.Empty))))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_contabilita)
                    Dim repPar_ripetizioni As New ReportParameter("ripetizioni", CDbl(Trim(Replace(AppContext.PrjMdiForm.FormCertificato.TxtRipetizioni.Text, ".", String.Empty))))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_ripetizioni)
                    Dim repPar_importo As New ReportParameter("importo", CDbl(Row("CosP")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_importo)
                    Manodopera = Row("CosP")
                    Dim repPar_importoOrig As New ReportParameter("importoOrig", CDbl(Row("CosP")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_importoOrig)
                    Dim repPar_mdoTot As New ReportParameter("mdoTot", CDbl(Row("ImpM")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_mdoTot)
                    ' Rates are stored as whole percentages and passed as fractions, so a SicT of
                    ' 5 is sent as 0.05.
                    Dim repPar_pSic As New ReportParameter("SicT", (CDbl(Row("SicT")) / 100))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_pSic)
                    ' ImpSic is set only for a non-zero rate; otherwise the report keeps whatever
                    ' default it defines for it.
                    If CDbl(Row("SicT")) <> 0 Then
                        Dim repPar_ImpSic As New ReportParameter("ImpSic", CDbl(Trim(Replace(AppContext.PrjMdiForm.FormCertificato.TxtImpSic.Text, ".", String.Empty))))
                        Me.ReportViewer1.LocalReport.SetParameters(repPar_ImpSic)
                    End If
                    If CDbl(Row("SicT")) <> 0 Then
                        ' Amount = ImpM × SicT / 100; for example ImpM 2000 and SicT 5 give 100.
                        ' The SGR, SuCo and IncM blocks below follow the same pattern.
                        Dim repPar_ImportoR2 As New ReportParameter("ImportoR2", CDbl(Row("ImpM")) * CDbl(Row("SicT")) / 100)
                        Me.ReportViewer1.LocalReport.SetParameters(repPar_ImportoR2)
                    End If
                    Dim repPar_pSG As New ReportParameter("pSG", (CDbl(Row("SGR")) / 100))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_pSG)
                    If CDbl(Row("SGR")) <> 0 Then
                        Dim repPar_ImpSG As New ReportParameter("ImpSG", CDbl(Row("ImpM")) * CDbl(Row("SGR")) / 100)
                        Me.ReportViewer1.LocalReport.SetParameters(repPar_ImpSG)
                    End If
                    Dim repPar_pSU As New ReportParameter("pSU", (CDbl(Row("SuCo")) / 100))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_pSU)
                    If CDbl(Row("SuCo")) <> 0 Then
                        Dim repPar_ImpSU As New ReportParameter("ImpSU", CDbl(Row("ImpM")) * CDbl(Row("SuCo")) / 100)
                        Me.ReportViewer1.LocalReport.SetParameters(repPar_ImpSU)
                    End If
                    Dim repPar_percIncMo As New ReportParameter("percIncMo", (CDbl(Row("IncM")) / 100))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_percIncMo)
                    If CDbl(Row("IncM")) <> 0 Then
                        Dim repPar_ImpIncM As New ReportParameter("ImpIncM", CDbl(Row("ImpM")) * CDbl(Row("IncM")) / 100)
                        Me.ReportViewer1.LocalReport.SetParameters(repPar_ImpIncM)
                    End If
                    Dim repPar_incidMO As New ReportParameter("PIMO", CDbl(Row("PIMO")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_incidMO)
                    Dim repPar_pec As New ReportParameter("PECO", CDbl(Row("PECO")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_pec)
                    Dim repPar_EMedia As New ReportParameter("EMedia", CDbl(Row("Giac")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_EMedia)
                    Dim repPar_EireMax As New ReportParameter("Stim", CDbl(Row("Stim")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_EireMax)
                    ' Part and Ps are both filled from the same cod1 value.
                    Dim repPar_Part As New ReportParameter("Part", CDbl(Row("cod1")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_Part)
                    Dim repPar_Ps As New ReportParameter("Ps", CDbl(Row("cod1")))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_Ps)

                    Dim anno As String = Row("EraP")
                    Dim repPar_annoprezzario As New ReportParameter("annoprezzario", ActivationState.AnnoPrezzario(anno))
                    Me.ReportViewer1.LocalReport.SetParameters(repPar_annoprezzario)

                    ' Takes the days text exactly as typed, so it is empty when the 30-day default
                    ' applied above.
                    Dim descrizione As New ReportParameter("descrizione", AppContext.PrjMdiForm.FormCertificato.TxtGiorni.Text)
                    Me.ReportViewer1.LocalReport.SetParameters(descrizione)

                End If
            Next
            Dim Importo_Manodopera_Precedente As Double = 0.0
            Dim Importo_M_Prezzari_Precedenti As Double = 0.0
            ' This sum includes the current year's row (<=); for example Giac values of 200 for
            ' 2022 and 300 for 2023, with 2023 current, give 500.
            For Each Row In GridEditorForm.ArchiveTable.Rows
                If Row("EraP") <= annoCorrente Then
                    Importo_M_Prezzari_Precedenti = Importo_M_Prezzari_Precedenti + Row("Giac")
                End If
            Next
            ' This is the difference between the matched CosP and that sum; with CosP 1000 and the
            ' 500 above, it is 500.
            Importo_Manodopera_Precedente = Manodopera - Importo_M_Prezzari_Precedenti

            ' "precedente" receives the matched row's CosP itself, not the difference.
            Dim repPar_precedente As New ReportParameter("precedente", Manodopera)
            Me.ReportViewer1.LocalReport.SetParameters(repPar_precedente)

            Dim repPar_subito As New ReportParameter("subito", Importo_Manodopera_Precedente)
            Me.ReportViewer1.LocalReport.SetParameters(repPar_subito)

            Dim repPar_importoProv As New ReportParameter("importoProv", Importo_M_Prezzari_Precedenti)
            Me.ReportViewer1.LocalReport.SetParameters(repPar_importoProv)

            Dim Importo_M_Successive As Double = 0.0
            ' This sum excludes the current year (<), unlike the Giac sum; cod1 values of 10 for
            ' 2021 and 20 for 2022, with 2023 current, give 30.
            For Each Row In GridEditorForm.ArchiveTable.Rows
                If Row("EraP") < annoCorrente Then
                    Importo_M_Successive = Importo_M_Successive + Row("cod1")
                End If
            Next
            Dim repPar_importoSucc As New ReportParameter("importoSucc", Importo_M_Successive)
            Me.ReportViewer1.LocalReport.SetParameters(repPar_importoSucc)
            If MainForm2.RecordLocation <> String.Empty Then
                Dim invertedSlashesString = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim repPar_ICO As New ReportParameter("logo", invertedSlashesString)
                Me.ReportViewer1.LocalReport.SetParameters(repPar_ICO)
            End If

            ' Location parameters are set only when their field has text; an empty field leaves
            ' the report's own default.
            If AppContext.PrjMdiForm.FormCertificato.TxtProvincia.Text <> String.Empty Then
                Dim repPar_prov As New ReportParameter("provincia", AppContext.PrjMdiForm.FormCertificato.TxtProvincia.Text)
                Me.ReportViewer1.LocalReport.SetParameters(repPar_prov)
            End If

            If AppContext.PrjMdiForm.FormCertificato.TxtComune.Text <> String.Empty Then
                Dim repPar_comune As New ReportParameter("comune", AppContext.PrjMdiForm.FormCertificato.TxtComune.Text)
                Me.ReportViewer1.LocalReport.SetParameters(repPar_comune)
            End If
            If AppContext.PrjMdiForm.FormCertificato.TxtElenco.Text <> String.Empty Then
                Dim repPar_elenco As New ReportParameter("elenco", AppContext.PrjMdiForm.FormCertificato.TxtElenco.Text)
                Me.ReportViewer1.LocalReport.SetParameters(repPar_elenco)
            End If
            ' The refresh comes after every parameter has been set, so the viewer renders with the
            ' final values.
            Me.ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Any failure above gives this message with its cause and is written to both logs.
            MessageBox.Show("Riepilogo prodotto non trovato" & vbCrLf & ex.Message)
            ' The logged text adds the form name and the full exception, including its stack
            ' trace, to what the user was shown.
            Dim err As String = "Riepilogo prodotto non trovato" & vbCrLf & "Form name: " & Me.Name & vbCrLf & ex.ToString()
            ActivationState.WriteLogEntry(err)
            ErrorLogger.WriteToErrorLogFile(err, True)
        End Try
    End Sub

End Class
