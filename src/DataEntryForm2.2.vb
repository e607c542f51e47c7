' Calculates and shows, once when the form loads, the totals for the next step recorded in
' GridEditorForm's archive table. It takes its data from that form's main, archive and change
' tables, from the main form's items grid, and from rate settings on the settings form. It picks
' the next step index and writes it into the twenty-first label; every later loop reads the index
' back from that label, so that assignment must come first. Each result is stored as text in a
' box, read back by later arithmetic through implicit conversion, and formatted as currency only
' at the end. The form closes early when the main table is empty or no step remains.
Partial Public NotInheritable Class DataEntryForm2
    Inherits Form

    ''' <summary>
    ''' Despite its name, this runs through Handles MyBase.Load, so the figures are computed once
    ''' per opening of the form and not on later edits. Both early exits call Close and then Exit
    ''' Sub, so the field handling and formatting at the end only run after the full calculation.
    ''' </summary>
    Private Sub RecalculateTotals(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

#Region " default "
        ActivationState.WriteLogEntry("Sconto Staffa - Corpo Staffa")
        ' ResultsTable gets the same DataTable reference as MainTable, so later loops over
        ' ResultsTable walk exactly the rows that MainTable holds.
        ResultsTable = GridEditorForm.MainTable
        ' These local accumulators start at zero on every load, unlike the class-level amounts
        ' summed further down.
        Dim previousTotal As Double = 0
        Dim currentTotal As Double = 0
        Dim variantTotal As Double = 0
        Dim pregressDiscount As Double = 0
#End Region

        ' The article box only shows the article chosen for the step, so it is disabled for the
        ' user.
        GetArticleBox().Enabled = False

        If GridEditorForm.MainTable.Rows.Count = 0 Then
            MsgBox("Nessuna Elemento Inserito ", MsgBoxStyle.OkOnly, "")
            ' Close does not leave this method, so Exit Sub does, as in the "Hai Finito" branch.
            Me.Close()
            Exit Sub
        Else

            ' With no archived step yet, the sequence starts at step 1 and the article comes from
            ' ActivationState by that index.
            If GridEditorForm.ArchiveTable.Rows.Count <= 0 Then
                ActivationState.WriteLogEntry("Nessuna SAL inserito quindi default al primo elemento")
                ' The integer 1 is stored as the text "1"; the twenty-first label is the step
                ' index that all the sums below compare against.
                GetNameTextBox().Text = 1
                GetTwentyFirstLabel().Text = 1
                GetArticleBox().Text = ActivationState.GetArticleByIndex(CInt(GetTwentyFirstLabel().Text))
            Else
                ActivationState.WriteLogEntry("Ho SAL inserito" & GridEditorForm.ArchiveTable.Rows.Count.ToString())
                ' Only the last row of each table is compared, so the result depends on row order
                ' rather than on a maximum. Example: last archived quantity 3 and last main
                ' quantity 5 lead to step ID+1 and next quantity 4.
                If GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1)("Quantita_Parziale") <= GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)("Quantita_Parziale") Then
                    GetNameTextBox().Text = GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1)("ID_Articoli_Capitolato") + 1
                    GetTwentyFirstLabel().Text = GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1)("ID_Articoli_Capitolato") + 1
                    ' The quantity after the last archived one; it must still be within the last
                    ' main row's quantity for a step to remain.
                    Dim nextQuantity As Integer = GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1)("Quantita_Parziale") + 1
                    If nextQuantity <= GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)("Quantita_Parziale") Then
                        ' Every main row with the next quantity is visited, so when several match,
                        ' the last one's article stays in the box; when none match, the box keeps
                        ' its earlier text.
                        For Each row In GridEditorForm.MainTable.Rows
                            If row("Quantita_Parziale") = nextQuantity Then
                                GetArticleBox().Text = row("Articoli_Selezionati_Variati")
                            End If
                        Next
                    Else
                        ' The next quantity is past the last main quantity, so there is nothing
                        ' left to enter and the form closes.
                        MsgBox("Hai Finito ", MsgBoxStyle.OkOnly, "")
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    ' When the last archived quantity is above the last main quantity, the index
                    ' restarts at 1 as if nothing were archived.
                    GetNameTextBox().Text = 1
                    GetTwentyFirstLabel().Text = 1
                    GetArticleBox().Text = ActivationState.GetArticleByIndex(CInt(GetTwentyFirstLabel().Text))
                End If
            End If

#Region " Trace Campi"

            ActivationState.WriteLogEntry(String.Format("lblI_SAL_MAILTO_NewSAL.Text {0}", GetNameTextBox().Text))
            ActivationState.WriteLogEntry(String.Format("lblfineSAL_MAILTO_NewSAL.Text {0}", GetTwentyFirstLabel().Text))
            ActivationState.WriteLogEntry(String.Format("lbl_IMPORTO_SAL_Indice {0}", GetArticleBox().Text.ToString))

#End Region

#Region " Recupero Info Direzione Lavori "

            ' Each setting is copied only when it is non-empty, so an empty setting leaves the box
            ' with whatever text it already had.
            If AppContext.GetMainForm().GetSettingsForm().GetQuoteListSetting().Text <> String.Empty Then
                GetQuoteListBox().Text = AppContext.GetMainForm().GetSettingsForm().GetQuoteListSetting().Text
            End If
            If AppContext.GetMainForm().GetSettingsForm().GetBaseValueSetting().Text <> String.Empty Then
                GetFirstTextBox().Text = AppContext.GetMainForm().GetSettingsForm().GetBaseValueSetting().Text
            End If
            If AppContext.GetMainForm().GetSettingsForm().GetContractListSetting().Text <> String.Empty Then
                GetContractListBox().Text = AppContext.GetMainForm().GetSettingsForm().GetContractListSetting().Text
            End If

#End Region

#Region " Gestione Ribasso Industriale Pregresso "

            ' Sums the archived previous-discount column; the result is only written to the log
            ' and feeds no box.
            For Each row In GridEditorForm.ArchiveTable.Rows
                pregressDiscount += row("Importo_Pregresso_Ribasso_relorig")
            Next

            ActivationState.WriteLogEntry(String.Format("lblElencoPrezziAPreventivo_MF_NewSal.Text {0}", GetQuoteListBox().Text.ToString))
            ActivationState.WriteLogEntry(String.Format("lblElencoPrezziDiAppalto_MF_NewSal.Text {0}", GetContractListBox().Text.ToString))
            ActivationState.WriteLogEntry(String.Format("RibassoIndustriale_Pregresso_relorig {0}", pregressDiscount.ToString))

#End Region

#Region " Gestione Sommatoria SAL pregresso su Importo Contrattuale "

            ' Sums every main row from steps before the current index. For each row, the amount
            ' depends on the discount text: with a percent sign, the number before the first "%"
            ' times the offered price over 100, so "20%" at price 500 gives 100; without one, the
            ' value times the price, so 3 at price 500 gives 1500.
            For Each row In GridEditorForm.MainTable.Rows
                If row("Quantita_Parziale") < GetTwentyFirstLabel().Text Then
                    If row("Sconto_Relativo_a_Origin").Contains("%") Then
                        previousTotal = previousTotal + (CDbl(Split(row("Sconto_Relativo_a_Origin"), "%")(0)) * row("Prezzo_Offerto") / 100)
                    ElseIf row("Sconto_Relativo_a_Origin").Contains("%") Then
                        previousTotal = previousTotal + (CDbl(Trim(Replace(row("Sconto_Relativo_a_Origin"), "%", String.Empty))) * row("Prezzo_Offerto"))
                    Else
                        previousTotal = previousTotal + (row("Sconto_Relativo_a_Origin") * row("Prezzo_Offerto"))
                    End If
                End If
            Next

            ' Same amount rule as above, but only for rows of exactly the current step.
            For Each row In GridEditorForm.MainTable.Rows
                If row("Quantita_Parziale") = GetTwentyFirstLabel().Text Then
                    If row("Sconto_Relativo_a_Origin").Contains("%") Then
                        currentTotal = currentTotal + (CDbl(Split(row("Sconto_Relativo_a_Origin"), "%")(0)) * row("Prezzo_Offerto") / 100)
                    ElseIf row("Sconto_Relativo_a_Origin").Contains("%") Then
                        currentTotal = currentTotal + (CDbl(Trim(Replace(row("Sconto_Relativo_a_Origin"), "%", String.Empty))) * row("Prezzo_Offerto"))
                    Else
                        currentTotal = currentTotal + (row("Sconto_Relativo_a_Origin") * row("Prezzo_Offerto"))
                    End If
                End If
            Next

            ' Adds the current step's rows once for each items-grid row that is an NVAR line for
            ' the same article code with its template flag set. Two such grid rows add the same
            ' amount twice.
            For Each row In ResultsTable.Rows
                If row("Quantita_Parziale") = GetTwentyFirstLabel().Text Then
                    For Each gridRow In AppContext.GetMainForm().GetGridForm().GetItemsGrid().Rows
                        ' AndAlso tests the layout cell first, so the code and template cells are
                        ' only compared for NVAR grid rows.
                        If gridRow.Cells("ID_Articolo_Layout").Value = "NVAR" AndAlso (gridRow.Cells("Codice_Articolo").Value = row("Codice_Articolo") And gridRow.Cells("Template_da_cui_proviene").Value) Then
                            If row("Sconto_Relativo_a_Origin").Contains("%") Then
                                variantTotal = variantTotal + (CDbl(Split(row("Sconto_Relativo_a_Origin"), "%")(0)) * row("Prezzo_Offerto") / 100)
                            ElseIf row("Sconto_Relativo_a_Origin").Contains("%") Then
                                variantTotal = variantTotal + (CDbl(Trim(Replace(row("Sconto_Relativo_a_Origin"), "%", String.Empty))) * row("Prezzo_Offerto"))
                            Else
                                variantTotal = variantTotal + (row("Sconto_Relativo_a_Origin") * row("Prezzo_Offerto"))
                            End If
                        End If
                    Next
                End If
            Next

            ' Earlier plus current step amounts, for example 7000 + 3000 = 10000; this box is the
            ' base for the discount and net figures below.
            GetThirdTextBox().Text = previousTotal + currentTotal

            ActivationState.WriteLogEntry(String.Format("lblTotale_Importo_Pregresso_MF_NewSal {0}", GetThirdTextBox().Text.ToString))

#End Region

#Region " Calcolo Totale Parziale Avanzamento Predente "

            '##################################################################

            Dim mya As Double = 0
            ' Archived step totals plus the NVAR variant amount of the current step make mya, the
            ' amount subtracted from the combined total.
            For Each row In GridEditorForm.ArchiveTable.Rows
                mya += row("Totale_SAL")
            Next

            mya += variantTotal

            ActivationState.WriteLogEntry(String.Format("mya {0}", mya.ToString))

            ' The sum of the archived pre-discount totals goes into the fourth box and is
            ' subtracted from the net figure near the end.
            Dim vs As Double = 0
            For Each row In GridEditorForm.ArchiveTable.Rows
                vs += row("Totale_Pre_Ribasso")
            Next

            GetFourthTextBox().Text = vs

            ActivationState.WriteLogEntry(String.Format("lblImporto_Pre_Ribasso_MF_NewSal {0}", vs.ToString))

            If GetFourthTextBox().Text = String.Empty Then
                GetFourthTextBox().Text = 0
            End If

            '##################################################################

#End Region

#Region " Sconti Staffa "

            ' Fifth box = third box − mya, with both read through implicit conversion of the text;
            ' 10000 − 4000 = 6000.
            GetFifthTextBox().Text = GetThirdTextBox().Text - mya

            ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413571083), GetFifthTextBox().Text.ToString))

            ' With a rate, the discount is rate × fifth box / 100, so 5 × 6000 / 100 = 300; with
            ' no rate it is 0, and the eighth box keeps its previous text.
            If AppContext.GetMainForm().GetSettingsForm().GetDiscountRateSetting().Text <> String.Empty Then
                GetEighthTextBox().Text = AppContext.GetMainForm().GetSettingsForm().GetDiscountRateSetting().Text
                GetTwelfthTextBox().Text = GetEighthTextBox().Text * GetFifthTextBox().Text / 100
            Else
                GetTwelfthTextBox().Text = 0
            End If

            ActivationState.WriteLogEntry(String.Format("lblPerc_Sconto_Staffa_MF_NewSal.Text {0}", GetEighthTextBox().Text.ToString))
            ActivationState.WriteLogEntry(String.Format("lblImporto_Sconto_Staffa_MF_NewSal.Text {0}", GetTwelfthTextBox().Text.ToString))

            '###########################################################################################################################################
            Dim srt As Double = GetFifthTextBox().Text - GetTwelfthTextBox().Text + mya

            ' When the discount rate setting is empty, the twelfth box holds 0, so srt is the fifth
            ' box plus mya. With rate 5 and the figures below: srt = 6000 - 300 + 4000 = 9700.
            CommentTextBox().Text = srt

            ActivationState.WriteLogEntry(String.Format("lblImporto_Pre_Ribasso_Staffa_MF_NewSal.Text {0}", srt.ToString))
            '###########################################################################################################################################
            If AppContext.GetMainForm().GetSettingsForm().GetSocialChargesRateSetting().Text <> String.Empty Then
                ' The social-charges amount is rate × srt / 100, for example 4% of 9700 = 388.
                ' With no rate, "---" is shown in place of a number.
                GetNinthTextBox().Text = AppContext.GetMainForm().GetSettingsForm().GetSocialChargesRateSetting().Text
                GetThirteenthTextBox().Text = GetNinthTextBox().Text * srt / 100
            Else
                GetThirteenthTextBox().Text = "---"
            End If

            ActivationState.WriteLogEntry(String.Format("lblPercentuale_Oneri_Previdenziali_MF_NewSal.Text {0}", GetNinthTextBox().Text.ToString))
            ActivationState.WriteLogEntry(String.Format("lblImporto_Oneri_Previdenziali_MF_NewSal.Text {0}", GetThirteenthTextBox().Text.ToString))
            '###########################################################################################################################################

            If AppContext.GetMainForm().GetSettingsForm().GetSafetyChargesRateSetting().Text <> String.Empty Then
                ' The safety-charges amount uses the same rule on srt: 2% of 9700 = 194, or "---"
                ' when the setting is empty.
                GetTenthTextBox().Text = AppContext.GetMainForm().GetSettingsForm().GetSafetyChargesRateSetting().Text
                GetFourteenthTextBox().Text = GetTenthTextBox().Text * srt / 100
            Else
                GetFourteenthTextBox().Text = "---"
            End If

            ActivationState.WriteLogEntry(String.Format("lblPercentuale_Oneri_Sicurezza_MF_NewSal.Text {0}", GetTenthTextBox().Text.ToString))
            ActivationState.WriteLogEntry(String.Format("lblImporto_Oneri_Sicurezza_MF_NewSal.Text {0}", GetFourteenthTextBox().Text.ToString))
            '###########################################################################################################################################
            If AppContext.GetMainForm().GetSettingsForm().GetProfitRateSetting().Text <> String.Empty Then
                ' The profit amount uses the same rule: 10% of 9700 = 970, or "---" when the
                ' setting is empty.
                GetEleventhTextBox().Text = AppContext.GetMainForm().GetSettingsForm().GetProfitRateSetting().Text
                GetExtraChargeBox().Text = GetEleventhTextBox().Text * srt / 100
            Else
                GetExtraChargeBox().Text = "---"
            End If

            ActivationState.WriteLogEntry(String.Format("lblPercentuale_Utili_Impresa_MF_NewSal.Text {0}", GetEleventhTextBox().Text.ToString))
            ActivationState.WriteLogEntry(String.Format("lblImporto_Utili_Impresa_MF_NewSal.Text {0}", GetExtraChargeBox().Text.ToString))
            '###########################################################################################################################################

            If GetTwelfthTextBox().Text = String.Empty Then
                GetTwelfthTextBox().Text = 0
            End If

            If GetNinthTextBox().Text = String.Empty Then
                GetThirteenthTextBox().Text = 0
            End If

            If GetTenthTextBox().Text = String.Empty Then
                GetFourteenthTextBox().Text = 0
            End If

            If GetEleventhTextBox().Text = String.Empty Then
                GetExtraChargeBox().Text = 0
            End If

            ' Every term must convert to Double; an amount whose rate is empty was zeroed above.
            ' Example: 300 + 388 + 194 + 970 = 1852.
            GetSeventhTextBox().Text = CDbl(GetTwelfthTextBox().Text) + CDbl(GetThirteenthTextBox().Text) + CDbl(GetFourteenthTextBox().Text) + CDbl(GetExtraChargeBox().Text)

            If GetSeventhTextBox().Text = String.Empty Then
                GetSeventhTextBox().Text = 0
            End If

            ActivationState.WriteLogEntry(String.Format("lblImporto_Sconto_Avanzamento_MF_NewSal.Text {0}", GetSeventhTextBox().Text.ToString))

            ' Sixth box = combined total − all deductions; with the figures above, 10000 − 1852 =
            ' 8148.
            GetSixthTextBox().Text = GetThirdTextBox().Text - GetSeventhTextBox().Text

            ActivationState.WriteLogEntry(String.Format("lblImporto_Sconto_Avanzamento_MF_NewSal.Text {0}", GetSixthTextBox().Text.ToString))

#End Region

#Region " Oneri Previdenziali e Sicurezza Staffa "

            ' Sums, into the class-level SecondAmount and FourthAmount, the rows of steps before
            ' the current index. These two are not reset in this method, so they add to whatever
            ' they already hold. FifthAmount and ThirdAmount, by contrast, are zeroed before their
            ' loop.
            For Each art In ResultsTable.Rows
                If art("Quantita_Parziale") < GetTwentyFirstLabel().Text Then
                    If art("Sconto_Relativo_a_Origin").Contains("%") Then
                        ' The CDbl on the plain value here converts the discount text before
                        ' multiplying, where the earlier sums rely on implicit conversion.
                        SecondAmount = SecondAmount + (CDbl(Split(art("Sconto_Relativo_a_Origin"), "%")(0)) * art("Prezzo_Offerto") / 100)
                    ElseIf art("Sconto_Relativo_a_Origin").Contains("%") Then
                        SecondAmount = SecondAmount + (CDbl(Trim(Replace(art("Sconto_Relativo_a_Origin"), "%", String.Empty))) * art("Prezzo_Offerto"))
                    Else
                        SecondAmount = SecondAmount + (CDbl(art("Sconto_Relativo_a_Origin")) * art("Prezzo_Offerto"))
                    End If
                    ' As in the variant total, FourthAmount grows once per matching NVAR grid row
                    ' for this article.
                    For Each gridRow In AppContext.GetMainForm().GetGridForm().GetItemsGrid().Rows
                        If gridRow.Cells("ID_Articolo_Layout").Value = "NVAR" AndAlso (gridRow.Cells("Codice_Articolo").Value = art("Codice_Articolo") And gridRow.Cells("Template_da_cui_proviene").Value) Then
                            If art("Sconto_Relativo_a_Origin").Contains("%") Then
                                FourthAmount = FourthAmount + (CDbl(Split(art("Sconto_Relativo_a_Origin"), "%")(0)) * art("Prezzo_Offerto") / 100)
                            ElseIf art("Sconto_Relativo_a_Origin").Contains("%") Then
                                FourthAmount = FourthAmount + (CDbl(Trim(Replace(art("Sconto_Relativo_a_Origin"), "%", String.Empty))) * art("Prezzo_Offerto"))
                            Else
                                FourthAmount = FourthAmount + (art("Sconto_Relativo_a_Origin") * art("Prezzo_Offerto"))
                            End If
                        End If
                    Next
                    ' Only the first NVAR change row with the same article code decides the
                    ' outcome. A false template flag stops the scan and adds nothing; a true one
                    ' adds the row's amount to both FourthAmount and SecondAmount. Example: an
                    ' amount of 100 with one matching grid row and a flagged change row adds 200
                    ' to each.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        For Each rer In GridEditorForm.ChangeTable.Rows
                            If rer("ID_Articolo_Layout") = "NVAR" Then
                                If rer("Codice_Articolo") = art("Codice_Articolo") Then
                                    If Not rer("Template_da_cui_proviene") Then
                                        Exit For
                                    Else
                                        If art("Sconto_Relativo_a_Origin").Contains("%") Then
                                            FourthAmount = FourthAmount + (CDbl(Split(art("Sconto_Relativo_a_Origin"), "%")(0)) * art("Prezzo_Offerto") / 100)
                                        ElseIf art("Sconto_Relativo_a_Origin").Contains("%") Then
                                            FourthAmount = FourthAmount + (CDbl(Trim(Replace(art("Sconto_Relativo_a_Origin"), "%", String.Empty))) * art("Prezzo_Offerto"))
                                        Else
                                            FourthAmount = FourthAmount + (art("Sconto_Relativo_a_Origin") * art("Prezzo_Offerto"))
                                        End If
                                        If art("Sconto_Relativo_a_Origin").Contains("%") Then
                                            SecondAmount = SecondAmount + (CDbl(Split(art("Sconto_Relativo_a_Origin"), "%")(0)) * art("Prezzo_Offerto") / 100)
                                        ElseIf art("Sconto_Relativo_a_Origin").Contains("%") Then
                                            SecondAmount = SecondAmount + (CDbl(Trim(Replace(art("Sconto_Relativo_a_Origin"), "%", String.Empty))) * art("Prezzo_Offerto"))
                                        Else
                                            SecondAmount = SecondAmount + (CDbl(art("Sconto_Relativo_a_Origin")) * art("Prezzo_Offerto"))
                                        End If
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next

            ' These two are zeroed so the current-step sums below start fresh on every load.
            FifthAmount = 0
            ThirdAmount = 0

            ' Same pattern as the previous loop, restricted to the current step: the base amount
            ' goes to ThirdAmount, while grid matches and a flagged change row go to FifthAmount
            ' (and the change row to ThirdAmount too).
            For Each el In ResultsTable.Rows
                If el("Quantita_Parziale") = GetTwentyFirstLabel().Text Then
                    If el("Sconto_Relativo_a_Origin").Contains("%") Then
                        ThirdAmount = ThirdAmount + (CDbl(Split(el("Sconto_Relativo_a_Origin"), "%")(0)) * el("Prezzo_Offerto") / 100)
                    ElseIf el("Sconto_Relativo_a_Origin").Contains("%") Then
                        ThirdAmount = ThirdAmount + (CDbl(Trim(Replace(el("Sconto_Relativo_a_Origin"), "%", String.Empty))) * el("Prezzo_Offerto"))
                    Else
                        ThirdAmount = ThirdAmount + (CDbl(el("Sconto_Relativo_a_Origin")) * el("Prezzo_Offerto"))
                    End If
                    For Each gridRow In AppContext.GetMainForm().GetGridForm().GetItemsGrid().Rows
                        If gridRow.Cells("ID_Articolo_Layout").Value = "NVAR" AndAlso (gridRow.Cells("Codice_Articolo").Value = el("Codice_Articolo") And gridRow.Cells("Template_da_cui_proviene").Value) Then
                            If el("Sconto_Relativo_a_Origin").Contains("%") Then
                                FifthAmount = FifthAmount + (CDbl(Split(el("Sconto_Relativo_a_Origin"), "%")(0)) * el("Prezzo_Offerto") / 100)
                            ElseIf el("Sconto_Relativo_a_Origin").Contains("%") Then
                                FifthAmount = FifthAmount + (CDbl(Trim(Replace(el("Sconto_Relativo_a_Origin"), "%", String.Empty))) * el("Prezzo_Offerto"))
                            Else
                                FifthAmount = FifthAmount + (el("Sconto_Relativo_a_Origin") * el("Prezzo_Offerto"))
                            End If
                        End If
                    Next
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        For Each rer In GridEditorForm.ChangeTable.Rows
                            If rer("ID_Articolo_Layout") = "NVAR" Then
                                If rer("Codice_Articolo") = el("Codice_Articolo") Then
                                    If Not rer("Template_da_cui_proviene") Then
                                        Exit For
                                    Else
                                        If el("Sconto_Relativo_a_Origin").Contains("%") Then
                                            FifthAmount = FifthAmount + (CDbl(Split(el("Sconto_Relativo_a_Origin"), "%")(0)) * el("Prezzo_Offerto") / 100)
                                        ElseIf el("Sconto_Relativo_a_Origin").Contains("%") Then
                                            FifthAmount = FifthAmount + (CDbl(Trim(Replace(el("Sconto_Relativo_a_Origin"), "%", String.Empty))) * el("Prezzo_Offerto"))
                                        Else
                                            FifthAmount = FifthAmount + (el("Sconto_Relativo_a_Origin") * el("Prezzo_Offerto"))
                                        End If
                                        If el("Sconto_Relativo_a_Origin").Contains("%") Then
                                            ThirdAmount = ThirdAmount + (CDbl(Split(el("Sconto_Relativo_a_Origin"), "%")(0)) * el("Prezzo_Offerto") / 100)
                                        ElseIf el("Sconto_Relativo_a_Origin").Contains("%") Then
                                            ThirdAmount = ThirdAmount + (CDbl(Trim(Replace(el("Sconto_Relativo_a_Origin"), "%", String.Empty))) * el("Prezzo_Offerto"))
                                        Else
                                            ThirdAmount = ThirdAmount + (CDbl(el("Sconto_Relativo_a_Origin")) * el("Prezzo_Offerto"))
                                        End If
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next

#End Region

        End If

#Region " Gestore Campi "

        ' Only FifthAmount from the second set of sums is shown on the form; the other three
        ' amounts are not displayed by this method.
        GetSixteenthTextBox().Text = FifthAmount
        If GetSixteenthTextBox().Text = String.Empty Then
            GetSixteenthTextBox().Text = 0
        End If

        ' The archived pre-discount sum is subtracted from the net figure, for example 8148 − 3500
        ' = 4648. The eighteenth box then repeats that value.
        GetSeventeenthTextBox().Text = GetSixthTextBox().Text - GetFourthTextBox().Text
        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572918), GetSeventeenthTextBox().Text.ToString))
        GetEighteenthTextBox().Text = GetSeventeenthTextBox().Text
        ' Logs an empty value for the amount signalled by the director; this method sets no such
        ' amount.
        ActivationState.WriteLogEntry(String.Format("lblAmm_Sconto_Segnalato_Direttore_MF_NewSal {0}", String.Empty))

#End Region

#Region " Formattazioni "

        ' The arithmetic above reads these boxes' text as numbers, so formatting is done last.
        ' FormatCurrency uses the current culture's currency settings, and each box is formatted
        ' only when it is not empty.
        If CommentTextBox().Text <> String.Empty Then
            CommentTextBox().Text = FormatCurrency(CommentTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572193), CommentTextBox().Text.ToString))

        If GetFourthTextBox().Text <> String.Empty Then
            GetFourthTextBox().Text = FormatCurrency(GetFourthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format("RibassoIndustriale_Pregresso_relorig {0}", GetFourthTextBox().Text.ToString))

        If GetThirdTextBox().Text <> String.Empty Then
            GetThirdTextBox().Text = FormatCurrency(GetThirdTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572143), GetThirdTextBox().Text.ToString))

        If GetSixteenthTextBox().Text <> String.Empty Then
            GetSixteenthTextBox().Text = FormatCurrency(GetSixteenthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format("lblElencoPrezziDiAppalto_MF_NewSal.Text {0}", GetSixteenthTextBox().Text.ToString))

        If GetFifthTextBox().Text <> String.Empty Then
            GetFifthTextBox().Text = FormatCurrency(GetFifthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413571083), GetFifthTextBox().Text.ToString))

        If GetSeventeenthTextBox().Text <> String.Empty Then
            GetSeventeenthTextBox().Text = FormatCurrency(GetSeventeenthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572330), GetSeventeenthTextBox().Text.ToString))

        If GetEighteenthTextBox().Text <> String.Empty Then
            GetEighteenthTextBox().Text = FormatCurrency(GetEighteenthTextBox().Text)
        End If

        If GetSixthTextBox().Text <> String.Empty Then
            GetSixthTextBox().Text = FormatCurrency(GetSixthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572309), GetSixthTextBox().Text.ToString))

        If GetTwelfthTextBox().Text <> String.Empty Then
            GetTwelfthTextBox().Text = FormatCurrency(GetTwelfthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572459), GetTwelfthTextBox().Text.ToString))

        ' The contract price-list box holds the setting copied in at the start, and it gets the
        ' same currency formatting as the computed amounts.
        If GetContractListBox().Text <> String.Empty Then
            GetContractListBox().Text = FormatCurrency(GetContractListBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572445), GetContractListBox().Text.ToString))

        If GetFourteenthTextBox().Text <> String.Empty Then
            GetFourteenthTextBox().Text = FormatCurrency(GetFourteenthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572354), GetFourteenthTextBox().Text.ToString))

        If GetThirteenthTextBox().Text <> String.Empty Then
            GetThirteenthTextBox().Text = FormatCurrency(GetThirteenthTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572551), GetThirteenthTextBox().Text.ToString))

        If GetExtraChargeBox().Text <> String.Empty Then
            GetExtraChargeBox().Text = FormatCurrency(GetExtraChargeBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413572486), GetExtraChargeBox().Text.ToString))

        ' The deductions total is formatted last; it no longer feeds any arithmetic after the
        ' subtraction that produced the sixth box.
        If GetSeventhTextBox().Text <> String.Empty Then
            GetSeventhTextBox().Text = FormatCurrency(GetSeventhTextBox().Text)
        End If

        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413565531), GetSeventhTextBox().Text.ToString))

#End Region

    End Sub

End Class
