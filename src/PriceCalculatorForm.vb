''' <summary>
''' Dialog that applies a percentage change to prices in the loaded price list grid
''' AppContext.Forms.ListinoCaricato.ListaSoggetto. When focus leaves PercentBox, its article-code
''' prefix is stored in PAdb. When focus leaves AdjustmentBox, the sign of the entry picks a mode in
''' FCApp and the unsigned percentage is stored in FCSc, FCPr or FCAu. ApplyButton then hands the
''' prefix and percentage to modUp, modDwn or modAum according to FCApp. These walk the grid rows of
''' type "S" whose CodArt starts with the prefix and rewrite their prices. Both validation handlers
''' must have run before Apply, since Apply reads only the fields they fill.
''' </summary>
Public NotInheritable Class PriceCalculatorForm

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Closes the dialog without touching the price list.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Article-code prefix set by PercentBox_Validated; an empty prefix makes StartsWith match
    ''' every CodArt.
    ''' </summary>
    Dim PAdb As String = String.Empty
    ''' <summary>
    ''' Adjustment mode: "Sconto", "Premio" or "Aumento". The "Nessun_valore" marker falls to Case
    ''' Else in ApplyButton_Click, which blocks Apply.
    ''' </summary>
    Dim FCApp As String = "Nessun_valore"
    ''' <summary>
    ''' Percentages kept as text; FCSc and FCAu have their sign stripped, while FCPr is stored as
    ''' typed.
    ''' </summary>
    Dim FCSc As String = String.Empty
    Dim FCPr As String = String.Empty
    Dim FCAu As String = String.Empty

    Private Sub PriceCalculatorForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The label stays hidden until a valid adjustment is entered.
        StatusLabel.Visible = False
    End Sub

    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click
        Try
            Select Case FCApp
                Case "Sconto"
                    ' Each routine catches its own exceptions, so the Catch below does not see
                    ' pricing errors, and the form is still disposed after a partial update.
                    modUp(PAdb, FCSc)
                Case "Premio"
                    modDwn(PAdb, FCPr)
                Case "Aumento"
                    modAum(PAdb, FCAu)
                Case Else
                    ' The form is not disposed here, so the user can fill in the adjustment and
                    ' retry.
                    MsgBox("Compilare i parametri per la creazione/modifica dell'offerta." & FCApp, MsgBoxStyle.Information, "Parametri mancanti")
                    Exit Sub
            End Select
            Me.Dispose()
        Catch
            ActivationState.WriteLogEntry("Errore nella funzione di comando: " & Chr(34) + "Crea offerta" + Chr(34))
            Dim testoErrore As String = "Errore nella funzione di comando: " & Chr(34) + "Crea offerta" + Chr(34) + aggErrore + Me.Name
            ActivationState.WriteLogEntry(testoErrore)
            ErrorLogger.ScriviTesto(testoErrore, True)
        End Try
    End Sub
    Private Sub PercentBox_Validated(sender As Object, e As EventArgs) Handles PercentBox.Validated
        Dim MS As String = PercentBox.Text
        ' Cleared first so a rejected or emptied entry never leaves an earlier prefix in use.
        PAdb = String.Empty
        If PercentBox.Text = String.Empty Then
        Else
            Dim Valore() As String
            Try
                ' Each dot-separated segment must be numeric; "12.05" passes as "12" and "05",
                ' while "12.A" is rejected and the box is cleared.
                Valore = MS.Split(".")
                For i As Integer = 0 To Valore.Length - 1
                    If IsNumeric(Valore(i)) Then
                    Else
                        MsgBox(DatoNonValido, MsgBoxStyle.Exclamation + vbOKOnly, "Parametri foglio Offerta")
                        Me.PercentBox.Text = String.Empty
                        Exit Sub
                    End If
                Next
                PAdb = MS
            Catch
                MsgBox(DatoNonValido, MsgBoxStyle.Exclamation + vbOKOnly, "Si è verificato un errore")
                Me.PercentBox.Text = String.Empty
                Exit Sub
            End Try
        End If
    End Sub
    Private Sub AdjustmentBox_Validated(sender As Object, e As EventArgs) Handles AdjustmentBox.Validated
        ' Reset first so any rejected entry leaves Apply disabled until a valid value is given.
        FCApp = "Nessun_valore"
        If AdjustmentBox.Text = String.Empty Then

        Else
            If IsNumeric(AdjustmentBox.Text) Then
                ' IsNumeric accepts a leading sign, so the first character picks the mode: "+"
                ' means increase, "-" means discount, and anything else (e.g. "10") means
                ' surcharge.
                Select Case AdjustmentBox.Text.Chars(0)
                    Case "+"
                        ' Keeps 100 - FCAu above zero for the division in modAum; "+100" is
                        ' rejected and FCApp stays "Nessun_valore".
                        If CDbl(AdjustmentBox.Text) >= 100 Then
                            MsgBox("L'aumento deve essere inferiore a 100.", MsgBoxStyle.Exclamation, DatoNonValido)
                            AdjustmentBox.Text = String.Empty
                            Exit Select
                        End If
                        FCApp = "Aumento"
                        ' The "+" is removed, so "+20" stores "20".
                        FCAu = AdjustmentBox.Text.Remove(0, 1)
                        StatusLabel.Text = "Aumento del " & FCAu & "%"
                        StatusLabel.Visible = True
                    Case "-"
                        FCApp = "Sconto"
                        FCSc = AdjustmentBox.Text.Remove(0, 1)
                        StatusLabel.Text = "Offerta con sconto del " & FCSc & "%"
                        StatusLabel.Visible = True
                    Case Else
                        FCApp = "Premio"
                        FCPr = AdjustmentBox.Text
                        StatusLabel.Text = "Offerta con maggiorazione di " & FCPr & "%"
                        StatusLabel.Visible = True
                End Select
            Else
                MsgBox(DatoNonNumerico + Chr(13) + Chr(10) + "Inserire valore più o meno seguito dall'importo.", MsgBoxStyle.Exclamation, DatoNonValido)
                AdjustmentBox.Text = String.Empty
            End If
        End If
    End Sub
    Private Sub modUp(ByVal Smp As String, ByVal Sc As String)
        Dim cmd As Object
        Dim sq As String
        Dim Prz2 As String
        Try
            ' Both conditions are always evaluated because And does not short-circuit; nothing
            ' changes unless the grid has rows and ActivationState.CodArt is positive.
            If AppContext.Forms.ListinoCaricato.ListaSoggetto.Rows.Count > 0 _
                And ActivationState.CodArt > 0 Then
                For Each cmd In AppContext.Forms.ListinoCaricato.ListaSoggetto.Rows
                    ' Only rows of type "S" are repriced.
                    If cmd.Cells("Tp").Value = "S" Then
                        Dim check1 As String = cmd.Cells("CodArt").Value
                        Dim check2 As String = cmd.Cells("Prz").Value
                        Dim check3 As String = cmd.Cells("PrzO").Value
                        sq = String.Empty
                        Prz2 = String.Empty
                        If check1.StartsWith(Smp) Then
                            ' Prices ending in fCf are recomputed from the plain number in PrzO
                            ' and written back to both PrzO and Prz with the suffix. Other prices
                            ' are parsed from Prz itself and reformatted with FormatCurrency in
                            ' the current culture.
                            If cmd.Cells("Prz").Value.EndsWith(fCf) Then
                                ' The strings convert implicitly to numbers. With Sc "10" and PrzO
                                ' "50", 50 * 90 / 100 gives 45.
                                Prz2 = Math.Round(check3 * (100 - Sc) / 100, 2).ToString
                                cmd.Cells("PrzO").Value = Prz2
                                cmd.Cells("Prz").Value = Prz2 + fCf
                                AppContext.Forms.ListinoCaricato.modRecListino(cmd.Index)
                            Else
                                sq = Math.Round(check2 * (100 - Sc) / 100, 2).ToString
                                sq = FormatCurrency(sq, 2)
                                cmd.Cells("Prz").Value = sq
                                AppContext.Forms.ListinoCaricato.modFldListino(cmd.Index)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ActivationState.WriteLogEntry(ex.Message)
            ActivationState.WriteLogEntry(ex.ToString)
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub modDwn(ByVal Smp As String, ByVal Sc As String)
        Dim cmd As Object
        Dim sq As String
        Dim Prz2 As String
        Try
            If AppContext.Forms.ListinoCaricato.ListaSoggetto.Rows.Count > 0 _
                And ActivationState.CodArt > 0 Then
                For Each cmd In AppContext.Forms.ListinoCaricato.ListaSoggetto.Rows
                    If cmd.Cells("Tp").Value = "S" Then
                        Dim check1 As String = cmd.Cells("CodArt").Value
                        Dim check2 As String = cmd.Cells("Prz").Value
                        Dim check3 As String = cmd.Cells("PrzO").Value
                        sq = String.Empty
                        Prz2 = String.Empty
                        If check1.StartsWith(Smp) Then
                            If cmd.Cells("Prz").Value.EndsWith(fCf) Then
                                ' A surcharge multiplies by (100 + Sc) / 100, so with Sc "10" a
                                ' price of 50 becomes 55.
                                Prz2 = Math.Round(check3 * (100 + Sc) / 100, 2).ToString
                                cmd.Cells("PrzO").Value = Prz2
                                cmd.Cells("Prz").Value = Prz2 + fCf
                                AppContext.Forms.ListinoCaricato.modRecListino(cmd.Index)
                            Else
                                sq = Math.Round(check2 * (100 + Sc) / 100, 2).ToString
                                sq = FormatCurrency(sq, 2)
                                cmd.Cells("Prz").Value = sq
                                AppContext.Forms.ListinoCaricato.modFldListino(cmd.Index)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ActivationState.WriteLogEntry(ex.Message)
            ActivationState.WriteLogEntry(ex.ToString)
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub modAum(ByVal Smp As String, ByVal Sc As String)
        Dim cmd As Object
        Dim sq As String
        Dim Prz2 As String
        Try
            If AppContext.Forms.ListinoCaricato.ListaSoggetto.Rows.Count > 0 _
                And ActivationState.CodArt > 0 Then
                For Each cmd In AppContext.Forms.ListinoCaricato.ListaSoggetto.Rows
                    If cmd.Cells("Tp").Value = "S" Then
                        Dim check1 As String = cmd.Cells("CodArt").Value
                        Dim check2 As String = cmd.Cells("Prz").Value
                        Dim check3 As String = cmd.Cells("PrzO").Value
                        sq = String.Empty
                        Prz2 = String.Empty
                        If check1.StartsWith(Smp) Then
                            If cmd.Cells("Prz").Value.EndsWith(fCf) Then
                                ' An increase divides by (100 - Sc), which sets the markup as a
                                ' share of the new price. With Sc "20", 80 * 100 / 80 gives 100.
                                Prz2 = Math.Round(check3 * 100 / (100 - Sc).ToString, 2)
                                cmd.Cells("PrzO").Value = Prz2
                                cmd.Cells("Prz").Value = Prz2 + fCf
                                AppContext.Forms.ListinoCaricato.modRecListino(cmd.Index)
                            Else
                                ' Unlike the other branches, this result is not rounded first;
                                ' FormatCurrency with 2 digits does the rounding when it formats
                                ' the value.
                                sq = (CDbl(check2) * 100 / (100 - Sc)).ToString
                                sq = FormatCurrency(sq, 2)
                                cmd.Cells("Prz").Value = sq
                                AppContext.Forms.ListinoCaricato.modFldListino(cmd.Index)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ActivationState.WriteLogEntry(ex.Message)
            ActivationState.WriteLogEntry(ex.ToString)
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
