''' <summary>
''' Works out amounts from the price grid on Elenco_Prezzi and from the saved settings in
''' MainForm2.DetailTable, then lets the user adjust them. Load sums a base amount over the grid
''' rows whose C column is "P" into BaseAmount, and sums the share of those rows flagged by SC into
''' TotalPercent. It then fills the boxes from DetailTable. The TextChanged handlers keep
''' RemainderBox and the four result boxes in step with AmountBox and the percentage boxes, and
''' re-render them as currency text. ApplyButton writes the boxes back into row 0 of DetailTable and
''' passes the grid and file path to ActivationState.LoadGridFromXml before closing; ManualMode,
''' driven by IncludeCheckBox, decides whether BaseAmount or the typed amount is stored.
''' </summary>
Public Class PriceCalculatorForm2

    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' 0 while the amount comes from BaseAmount and AmountBox is locked, 1 while IncludeCheckBox
    ''' lets the user type it; ApplyButton stores it in column SC and uses it to choose what goes
    ''' into sconto.
    ''' </summary>
    Public ManualMode As Integer = 0
    ''' <summary>
    ''' Running sums built in Load: BaseAmount over every "P" row of the grid, TotalPercent only
    ''' over the rows whose SC cell is true. Load never resets them, so they start from 0 only on a
    ''' new instance of the form.
    ''' </summary>
    Public BaseAmount, TotalPercent As Double

    ''' <summary>
    ''' Runs the whole first computation in order: mode from the checkbox, totals from the grid,
    ''' saved values from DetailTable, derived boxes, then currency formatting. Setting a box's Text
    ''' here raises its TextChanged handler at once, so results are recomputed as values arrive; the
    ''' arithmetic needs plain numbers, which is why formatting comes last.
    ''' </summary>
    Private Sub PriceCalculatorForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' Same effect as IncludeCheckBox_CheckedChanged, repeated here because that handler
            ' runs only when the check state changes, not for the state the form opens with.
            If IncludeCheckBox.Checked Then

                ManualMode = 1
                AmountBox.Enabled = True

            Else

                AmountBox.Text = BaseAmount
                AmountBox.Enabled = False
                ManualMode = 0

            End If

            ' One column per grid column, matched by name; only "P" rows are added to it, and it
            ' lives only inside this method.
            Dim protocollo_lavori As New DataTable

            For i As Integer = 0 To Elenco_Prezzi.DataGridView1.Columns.Count - 1

                protocollo_lavori.Columns.Add(Elenco_Prezzi.DataGridView1.Columns(i).Name)

            Next

            Dim datarow As DataRow
            ' Each priced row starts from a zero quantity, which a Qta that is not a number keeps.
            Dim sconto As Boolean
            Dim qta As Double

            ' The loop variable is untyped, so each cell access below is resolved at run time.
            For Each row In Elenco_Prezzi.DataGridView1.Rows

                datarow = protocollo_lavori.NewRow

                For i As Integer = 0 To Elenco_Prezzi.DataGridView1.Columns.Count - 1

                    datarow(Elenco_Prezzi.DataGridView1.Columns(i).Name) = row.Cells(Elenco_Prezzi.DataGridView1.Columns(i).Name).Value

                Next

                ' Only rows whose trimmed C cell is "P" are priced; other rows are copied into
                ' datarow but never added to the table and add nothing to the totals. sconto and
                ' qta are set only here and read only in the matching block below, so a value from
                ' an earlier row does not carry into a later one.
                If Trim(row.Cells("C").Value) = "P" Then

                    sconto = row.Cells("SC").Value

                    qta = 0
                    If IsNumeric(row.Cells("Qta").Value) Then
                        ' Rounded to two decimals, e.g. 3.456 becomes 3.46.
                        qta = Math.Round(CDbl(row.Cells("Qta").Value), 2)
                    ElseIf IsNumeric(Split(Convert.ToString(row.Cells("Qta").Value), "€")(0)) Then
                        qta = Split(row.Cells("Qta").Value, "€")(0)
                    End If

                End If

                If Trim(row.Cells("C").Value) = "P" Then

                    ' The row keeps the parsed values, not the raw cell text, so the per-unit
                    ' branch below multiplies by the same number whether it reads qta or
                    ' datarow("Qta").
                    datarow("SC") = sconto
                    datarow("Qta") = qta
                    protocollo_lavori.Rows.Add(datarow)

                    ' A numeric Prz prices the row by percentage: Rit_% loses its "%" sign and
                    ' becomes a Double, so Prz 200 with "10%" adds 10 * 200 / 100 = 20. Otherwise
                    ' the row is priced per unit, so Rit_Mt 3 with qta 4 adds 12. Each amount goes
                    ' into BaseAmount, and into TotalPercent as well when SC is true.
                    If IsNumeric(datarow("Prz")) Then

                        datarow("Rit_%") = CDbl(Trim(Replace(datarow("Rit_%"), "%", String.Empty)))

                        If sconto Then

                            TotalPercent = TotalPercent + datarow("Rit_%") * datarow("Prz") / 100

                        End If

                        BaseAmount = BaseAmount + datarow("Rit_%") * datarow("Prz") / 100

                    Else

                        If sconto Then

                            TotalPercent = TotalPercent + datarow("Rit_Mt") * datarow("Qta")

                        End If

                        BaseAmount = BaseAmount + datarow("Rit_Mt") * qta

                    End If

                End If

            Next

            ' Still a plain number here; it is turned into currency text near the end of Load.
            TotalBox.Text = TotalPercent

            ' Saved settings override the defaults. Every row is read and each one overwrites the
            ' boxes, so with several rows the last one wins, while ApplyButton writes back only to
            ' row 0.
            If MainForm2.DetailTable.Rows.Count > 0 Then

                For Each row As DataRow In MainForm2.DetailTable.Rows

                    If row("SC") IsNot DBNull.Value Then       'sconto

                        If row("SC") = 0 Then 'se vale 0 ritorna il box disponibile ad inserimento, se vale 1 e ha elementi ritorna il box con il costo fisso su lavori

                            ' Setting the text raises AmountBox_TextChanged, which recomputes the
                            ' remainder and the results from this amount.
                            AmountBox.Text = BaseAmount
                            ManualMode = 0

                        Else

                            ' Checking the box raises IncludeCheckBox_CheckedChanged, which
                            ' unlocks AmountBox; the stored sconto, when present, then replaces
                            ' the displayed amount.
                            IncludeCheckBox.Checked = True
                            ManualMode = 1

                            If row("sconto") IsNot DBNull.Value Then

                                AmountBox.Text = row("sconto")

                            End If

                        End If

                    End If

                    ' Null values are written back into DetailTable as 0 or an empty string before
                    ' being shown, so loading also normalizes the shared row that ApplyButton
                    ' later updates.
                    If row("S") Is DBNull.Value Then

                        row("S") = 0

                    End If

                    ' Assigning the percentage boxes raises their TextChanged handlers, which
                    ' validate the value and fill the matching result box.
                    PercentBox1.Text = row("S")

                    If row("Acconto") Is DBNull.Value Then
                        row("Acconto") = 0
                    End If

                    PercentBox2.Text = row("Acconto")

                    If row("Anticipazione") Is DBNull.Value Then
                        row("Anticipazione") = 0
                    End If

                    PercentBox3.Text = row("Anticipazione")

                    If row("Spese") Is DBNull.Value Then
                        row("Spese") = 0
                    End If

                    PercentBox4.Text = row("Spese")

                    If row("Note") Is DBNull.Value Then
                        row("Note") = String.Empty
                    End If

                    NotesBox.Text = row("Note")

                    If row("Avanzamento") Is DBNull.Value Then
                        row("Avanzamento") = String.Empty
                    End If

                    TotalsBox.Text = row("Avanzamento")

                    If row("Data") Is DBNull.Value Then
                        row("Data") = String.Empty
                    End If

                    MemoBox.Text = row("Data")

                    If row("OBJ") Is DBNull.Value Then
                        row("OBJ") = String.Empty
                    End If

                    RecordCodeBox.Text = row("OBJ")

                    If row("Lavorazione") Is DBNull.Value Then
                        row("Lavorazione") = String.Empty
                    End If

                    RecordIdBox.Text = row("Lavorazione")

                    ' ApplyButton stores PAK and Lib as 1 or 0; any other non-null value unchecks
                    ' the radio button.
                    If row("PAK") IsNot DBNull.Value Then     'contabilita'

                        If row("PAK") = 1 Then

                            ModeRadioA.Checked = True

                        Else

                            ModeRadioA.Checked = False

                        End If

                    End If

                    If row("Prot.") IsNot DBNull.Value Then

                    End If

                    If row("Lib") IsNot DBNull.Value Then

                        If row("Lib") = 1 Then

                            ModeRadioB.Checked = True

                        Else

                            ModeRadioB.Checked = False

                        End If

                    End If

                    ' These five boxes are filled only when the column has a value; a null leaves
                    ' the box as it was and is not written back.
                    If row("Nu") IsNot DBNull.Value Then

                        FifthBox.Text = row("Nu")

                    End If

                    If row("Lo") IsNot DBNull.Value Then

                        ReserveBox1.Text = row("Lo")

                    End If

                    If row("Do") IsNot DBNull.Value Then

                        ReserveBox2.Text = row("Do")

                    End If

                    If row("TI") IsNot DBNull.Value Then

                        ExtraBox.Text = row("TI")

                    End If

                    If row("SG") IsNot DBNull.Value Then

                        SixthBox.Text = row("SG")

                    End If

                Next

            Else

                ' With no saved row, the amount starts from the grid total in automatic mode.
                ManualMode = 0
                AmountBox.Text = BaseAmount

            End If

            ' The remainder is the amount minus the flagged share, floored at 0: amount 500 with
            ' TotalPercent 120 gives 380, and with TotalPercent 600 it gives 0. The string
            ' operands are converted to Double at run time, which the arithmetic throughout this
            ' form relies on.
            RemainderBox.Text = Math.Max(AmountBox.Text - TotalPercent, 0)

            ' The first percentage applies to the remainder and the other three to the full
            ' amount: remainder 380 with 10 in PercentBox1 gives 38, and amount 500 with 20 in
            ' PercentBox2 gives 100.
            If PercentBox1.Text <> String.Empty Then
                ResultAmountBox1.Text = (RemainderBox.Text * PercentBox1.Text) / 100
            End If

            If PercentBox2.Text <> String.Empty Then
                ResultAmountBox2.Text = (AmountBox.Text * PercentBox2.Text) / 100
            End If

            If PercentBox3.Text <> String.Empty Then
                ResultAmountBox3.Text = (AmountBox.Text * PercentBox3.Text) / 100
            End If

            If PercentBox4.Text <> String.Empty Then
                ResultAmountBox4.Text = (AmountBox.Text * PercentBox4.Text) / 100
            End If

            If AmountBox.Text <> String.Empty Then
                ' NumDigitsAfterDecimal -1 and the UseDefault options take digits, grouping and
                ' negative style from the regional settings. Changing the text raises the matching
                ' TextChanged handler again, this time on the formatted value.
                AmountBox.Text = FormatCurrency(AmountBox.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If TotalBox.Text <> String.Empty Then
                TotalBox.Text = FormatCurrency(TotalBox.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If RemainderBox.Text <> String.Empty Then
                RemainderBox.Text = FormatCurrency(RemainderBox.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If ResultAmountBox1.Text <> String.Empty Then
                ResultAmountBox1.Text = FormatCurrency(ResultAmountBox1.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If TotalBox.Text <> String.Empty Then
                TotalBox.Text = FormatCurrency(TotalBox.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If ResultAmountBox3.Text <> String.Empty Then
                ResultAmountBox3.Text = FormatCurrency(ResultAmountBox3.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If ResultAmountBox2.Text <> String.Empty Then
                ResultAmountBox2.Text = FormatCurrency(ResultAmountBox2.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

            If ResultAmountBox4.Text <> String.Empty Then
                ResultAmountBox4.Text = FormatCurrency(ResultAmountBox4.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
            End If

        Catch ex As Exception

            ' An error anywhere in the load is shown to the user and passed, with the form name
            ' appended, to both logging calls; the form stays open with whatever had been filled
            ' so far.
            MessageBox.Show("Errore durante il caricamento delle informazioni del SAL")
            Dim errore As String = "Errore durante il caricamento delle informazioni del SAL" & "; " & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.LogError(errore, True)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the boxes into row 0 of DetailTable, adding that row if the table is empty, then
    ''' deals with the file and closes. The table is already updated even if the file dialog below
    ''' is cancelled.
    ''' </summary>
    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click

        If MainForm2.DetailTable.Rows.Count = 0 Then
            MainForm2.DetailTable.Rows.Add()
        End If

        MainForm2.DetailTable.Rows(0)("SC") = ManualMode

        If AmountBox.Text <> String.Empty Then

            ' In automatic mode the unformatted BaseAmount is stored instead of the currency text
            ' shown in AmountBox; in manual mode the box text is converted with CDbl.
            If ManualMode = 0 Then
                MainForm2.DetailTable.Rows(0)("sconto") = BaseAmount
            Else
                MainForm2.DetailTable.Rows(0)("sconto") = CDbl(AmountBox.Text)
            End If

        End If

        ' Empty percentage boxes leave the previous value in the row, so clearing a box does not
        ' erase a stored percentage.
        If PercentBox1.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("S") = PercentBox1.Text
        End If

        If PercentBox2.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("Acconto") = PercentBox2.Text
        End If

        If PercentBox3.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("Anticipazione") = PercentBox3.Text
        End If

        If PercentBox4.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("Spese") = PercentBox4.Text
        End If

        ' These text fields are written even when empty, so clearing one does clear the stored
        ' value.
        MainForm2.DetailTable.Rows(0)("Note") = NotesBox.Text
        MainForm2.DetailTable.Rows(0)("Avanzamento") = TotalsBox.Text
        MainForm2.DetailTable.Rows(0)("Data") = MemoBox.Text
        MainForm2.DetailTable.Rows(0)("OBJ") = RecordCodeBox.Text
        MainForm2.DetailTable.Rows(0)("Lavorazione") = RecordIdBox.Text

        If ModeRadioA.Checked Then
            MainForm2.DetailTable.Rows(0)("PAK") = 1
        Else
            MainForm2.DetailTable.Rows(0)("PAK") = 0
        End If

        If ModeRadioB.Checked Then
            MainForm2.DetailTable.Rows(0)("Lib") = 1
        Else
            MainForm2.DetailTable.Rows(0)("Lib") = 0
        End If

        ' Nu is always written; the four boxes below are skipped when empty, like the percentages.
        MainForm2.DetailTable.Rows(0)("Nu") = FifthBox.Text

        If ReserveBox1.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("Lo") = ReserveBox1.Text
        End If

        If ReserveBox2.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("Do") = ReserveBox2.Text
        End If

        If SixthBox.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("SG") = SixthBox.Text
        End If

        If ExtraBox.Text <> String.Empty Then
            MainForm2.DetailTable.Rows(0)("TI") = ExtraBox.Text
        End If

        ' With a known path, the grid and path go straight to ActivationState.LoadGridFromXml.
        ' Without one, the user is asked for an XML file only if the grid has rows; on OK the path
        ' is kept on MainForm2 for later applies and shown on Elenco_Prezzi.
        If MainForm2.CurrentFilePath <> String.Empty Then

            ActivationState.LoadGridFromXml(Elenco_Prezzi.DataGridView1, MainForm2.CurrentFilePath)

        ElseIf Elenco_Prezzi.DataGridView1.Rows.Count > 0 Then

            Dim salva As New SaveFileDialog
            salva.InitialDirectory = "C:\"
            salva.Filter = "File XML (*.xml)|*.xml"

            If salva.ShowDialog(Me) = DialogResult.OK Then

                MainForm2.CurrentFilePath = salva.FileName
                ActivationState.LoadGridFromXml(Elenco_Prezzi.DataGridView1, MainForm2.CurrentFilePath)
                Elenco_Prezzi.FilePathLabel.Text = MainForm2.CurrentFilePath

            End If

        End If

        ' Closes whether or not a file was chosen.
        Close()

    End Sub

    ''' <summary>
    ''' Checks the first percentage and recomputes its result from RemainderBox. Non-numeric text,
    ''' or a value outside 0 to 100, shows a message and keeps the old result: "150" and "-5" are
    ''' rejected, "100" is accepted, and the comparison converts the text to a number.
    ''' </summary>
    Private Sub PercentBox1_TextChanged(sender As Object, e As EventArgs) Handles PercentBox1.TextChanged

        If PercentBox1.Text <> String.Empty Then

            If IsNumeric(PercentBox1.Text) <> True Then
                MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")

            Else

                If PercentBox1.Text > 100 Or PercentBox1.Text < 0 Then

                    MessageBox.Show("Il valore deve essere percentuale (da 0 a 100)")

                Else

                    ResultAmountBox1.Text = (RemainderBox.Text * PercentBox1.Text) / 100

                End If
            End If

        End If

        ' Reformats the result even when the input was rejected.
        If ResultAmountBox1.Text <> String.Empty Then
            ResultAmountBox1.Text = FormatCurrency(ResultAmountBox1.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

    End Sub

    ''' <summary>
    ''' Same checks as PercentBox1_TextChanged, but the percentage applies to the full amount in
    ''' AmountBox rather than to the remainder.
    ''' </summary>
    Private Sub PercentBox2_TextChanged(sender As Object, e As EventArgs) Handles PercentBox2.TextChanged

        If PercentBox2.Text <> String.Empty Then

            If IsNumeric(PercentBox2.Text) <> True Then
                MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")

            Else

                If PercentBox2.Text > 100 Or PercentBox2.Text < 0 Then

                    MessageBox.Show("Il valore deve essere percentuale (da 0 a 100)")

                Else

                    ResultAmountBox2.Text = (AmountBox.Text * PercentBox2.Text) / 100

                End If
            End If

        End If

        If ResultAmountBox2.Text <> String.Empty Then
            ResultAmountBox2.Text = FormatCurrency(ResultAmountBox2.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as PercentBox2_TextChanged, for the third percentage and its result box.
    ''' </summary>
    Private Sub PercentBox3_TextChanged(sender As Object, e As EventArgs) Handles PercentBox3.TextChanged

        If PercentBox3.Text <> String.Empty Then

            If IsNumeric(PercentBox3.Text) <> True Then
                MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")

            Else

                If PercentBox3.Text > 100 Or PercentBox3.Text < 0 Then

                    MessageBox.Show("Il valore deve essere percentuale (da 0 a 100)")

                Else

                    ResultAmountBox3.Text = (AmountBox.Text * PercentBox3.Text) / 100

                End If
            End If

        End If

        If ResultAmountBox3.Text <> String.Empty Then
            ResultAmountBox3.Text = FormatCurrency(ResultAmountBox3.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as PercentBox2_TextChanged, for the fourth percentage and its result box.
    ''' </summary>
    Private Sub PercentBox4_TextChanged(sender As Object, e As EventArgs) Handles PercentBox4.TextChanged

        If PercentBox4.Text <> String.Empty Then

            If IsNumeric(PercentBox4.Text) <> True Then
                MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")

            Else

                If PercentBox4.Text > 100 Or PercentBox4.Text < 0 Then

                    MessageBox.Show("Il valore deve essere percentuale (da 0 a 100)")

                Else

                    ResultAmountBox4.Text = (AmountBox.Text * PercentBox4.Text) / 100

                End If
            End If

        End If

        If ResultAmountBox4.Text <> String.Empty Then
            ResultAmountBox4.Text = FormatCurrency(ResultAmountBox4.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

    End Sub

    ''' <summary>
    ''' Keeps every derived box in step with the amount. The remainder and all four results are
    ''' recomputed only for numeric text, while the reformatting below runs on whatever the boxes
    ''' hold. Load, IncludeCheckBox_CheckedChanged and AmountBox_LostFocus reach this handler by
    ''' changing AmountBox, and CancelButton_Click calls it directly.
    ''' </summary>
    Private Sub AmountBox_TextChanged(sender As Object, e As EventArgs) Handles AmountBox.TextChanged

        If AmountBox.Text <> String.Empty Then

            If IsNumeric(AmountBox.Text) <> True Then
                MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")

            Else

                RemainderBox.Text = Math.Max(AmountBox.Text - TotalPercent, 0)

                If PercentBox1.Text <> String.Empty Then
                    ResultAmountBox1.Text = (RemainderBox.Text * PercentBox1.Text) / 100
                End If

                If PercentBox2.Text <> String.Empty Then
                    ResultAmountBox2.Text = (AmountBox.Text * PercentBox2.Text) / 100
                End If

                If PercentBox3.Text <> String.Empty Then
                    ResultAmountBox3.Text = (AmountBox.Text * PercentBox3.Text) / 100
                End If

                If PercentBox4.Text <> String.Empty Then
                    ResultAmountBox4.Text = (AmountBox.Text * PercentBox4.Text) / 100
                End If

            End If

        End If

        If ResultAmountBox1.Text <> String.Empty Then
            ResultAmountBox1.Text = FormatCurrency(ResultAmountBox1.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

        If ResultAmountBox3.Text <> String.Empty Then
            ResultAmountBox3.Text = FormatCurrency(ResultAmountBox3.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

        If ResultAmountBox2.Text <> String.Empty Then
            ResultAmountBox2.Text = FormatCurrency(ResultAmountBox2.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

        If ResultAmountBox4.Text <> String.Empty Then
            ResultAmountBox4.Text = FormatCurrency(ResultAmountBox4.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

        If RemainderBox.Text <> String.Empty Then
            RemainderBox.Text = FormatCurrency(RemainderBox.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

    End Sub

    Private Sub AmountBox_MouseLeave(sender As Object, e As EventArgs) Handles AmountBox.MouseLeave

    End Sub

    ''' <summary>
    ''' A numeric value is echoed into StatusLabel. Emptying the box leaves the label unchanged, and
    ''' non-numeric text shows a message without touching it.
    ''' </summary>
    Private Sub FifthBox_TextChanged(sender As Object, e As EventArgs) Handles FifthBox.TextChanged

        If FifthBox.Text <> String.Empty Then

            If IsNumeric(FifthBox.Text) <> True Then

                MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")
                Exit Sub

            End If

            StatusLabel.Text = "A acconto " & FifthBox.Text

        End If

    End Sub

    ''' <summary>
    ''' There is no empty-text check here, so clearing the box also shows the message, because
    ''' IsNumeric returns False for an empty string. The text is kept either way, and ApplyButton
    ''' stores it only when it is non-empty.
    ''' </summary>
    Private Sub ReserveBox2_TextChanged(sender As Object, e As EventArgs) Handles ReserveBox2.TextChanged

        If IsNumeric(ReserveBox2.Text) <> True Then
            MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")
        End If

    End Sub

    ''' <summary>
    ''' Same check as ReserveBox2_TextChanged.
    ''' </summary>
    Private Sub SixthBox_TextChanged(sender As Object, e As EventArgs) Handles SixthBox.TextChanged

        If IsNumeric(SixthBox.Text) <> True Then
            MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")
        End If

    End Sub

    ''' <summary>
    ''' Same check as ReserveBox2_TextChanged.
    ''' </summary>
    Private Sub ReserveBox1_TextChanged(sender As Object, e As EventArgs) Handles ReserveBox1.TextChanged

        If IsNumeric(ReserveBox1.Text) <> True Then
            MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")
        End If

    End Sub

    ''' <summary>
    ''' Same check as ReserveBox2_TextChanged.
    ''' </summary>
    Private Sub ExtraBox_TextChanged(sender As Object, e As EventArgs) Handles ExtraBox.TextChanged

        If IsNumeric(ExtraBox.Text) <> True Then
            MessageBox.Show("Il valore deve essere un numero (usare le virgole " & Chr(34) & "." & Chr(34) & " come separatore")
        End If

    End Sub

    ''' <summary>
    ''' A click on either radio button clears the status text that FifthBox_TextChanged sets.
    ''' </summary>
    Private Sub ClearStatusLabel(sender As Object, e As EventArgs) Handles ModeRadioA.Click

        StatusLabel.Text = String.Empty

    End Sub

    Private Sub ClearStatusLabel2(sender As Object, e As EventArgs) Handles ModeRadioB.Click

        StatusLabel.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Switching to automatic mode restores BaseAmount, which raises AmountBox_TextChanged and
    ''' recomputes the results. Switching to manual only unlocks the box and keeps the current
    ''' amount. Load and CancelButton_Click also raise this by setting Checked.
    ''' </summary>
    Private Sub IncludeCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeCheckBox.CheckedChanged

        If IncludeCheckBox.Checked Then

            ManualMode = 1
            AmountBox.Enabled = True

        Else

            AmountBox.Text = BaseAmount
            ManualMode = 0
            AmountBox.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns to the computed amount. The direct call recomputes the derived boxes even when the
    ''' checkbox was already unchecked and no CheckedChanged event fired.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click

        IncludeCheckBox.Checked = False

        Try

            AmountBox_TextChanged(sender, e)

        Catch ex As Exception

            MessageBox.Show("Errore durante il caricamento delle informazioni del SAL")
            Dim errore As String = "Errore durante il caricamento delle informazioni del SAL" & "; " & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.LogError(errore, True)

        End Try

    End Sub

    ''' <summary>
    ''' When the key with value 110 is pressed, the keystroke is dropped and "." is put at the caret
    ''' instead: with "125" and the caret at 2, the text becomes "12.5" and the caret moves to 3.
    ''' Selected text is kept, not replaced, and setting Text raises TextChanged on the new value.
    ''' </summary>
    Private Sub AmountBox_KeyDown(sender As Object, e As KeyEventArgs) Handles AmountBox.KeyDown

        If e.KeyValue = 110 Then

            Dim posizione As Integer = AmountBox.SelectionStart
            e.SuppressKeyPress = True
            AmountBox.Text = AmountBox.Text.Insert(posizione, ".")
            AmountBox.SelectionStart = posizione + 1

        End If

    End Sub

    ''' <summary>
    ''' Same key handling as AmountBox_KeyDown.
    ''' </summary>
    Private Sub PercentBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles PercentBox1.KeyDown

        If e.KeyValue = 110 Then

            Dim posizione As Integer = PercentBox1.SelectionStart
            e.SuppressKeyPress = True
            PercentBox1.Text = PercentBox1.Text.Insert(posizione, ".")
            PercentBox1.SelectionStart = posizione + 1

        End If

    End Sub

    ''' <summary>
    ''' Same key handling as AmountBox_KeyDown.
    ''' </summary>
    Private Sub PercentBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles PercentBox2.KeyDown

        If e.KeyValue = 110 Then

            Dim posizione As Integer = PercentBox2.SelectionStart
            e.SuppressKeyPress = True
            PercentBox2.Text = PercentBox2.Text.Insert(posizione, ".")
            PercentBox2.SelectionStart = posizione + 1

        End If

    End Sub

    ''' <summary>
    ''' Same key handling as AmountBox_KeyDown.
    ''' </summary>
    Private Sub PercentBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles PercentBox3.KeyDown

        If e.KeyValue = 110 Then

            Dim posizione As Integer = PercentBox3.SelectionStart
            e.SuppressKeyPress = True
            PercentBox3.Text = PercentBox3.Text.Insert(posizione, ".")
            PercentBox3.SelectionStart = posizione + 1

        End If

    End Sub

    ''' <summary>
    ''' Same key handling as AmountBox_KeyDown.
    ''' </summary>
    Private Sub PercentBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles PercentBox4.KeyDown

        If e.KeyValue = 110 Then

            Dim posizione As Integer = PercentBox4.SelectionStart
            e.SuppressKeyPress = True
            PercentBox4.Text = PercentBox4.Text.Insert(posizione, ".")
            PercentBox4.SelectionStart = posizione + 1

        End If

    End Sub

    ''' <summary>
    ''' Same key handling as AmountBox_KeyDown.
    ''' </summary>
    Private Sub FifthBox_KeyDown(sender As Object, e As KeyEventArgs) Handles FifthBox.KeyDown

        If e.KeyValue = 110 Then

            Dim posizione As Integer = FifthBox.SelectionStart
            e.SuppressKeyPress = True
            FifthBox.Text = FifthBox.Text.Insert(posizione, ".")
            FifthBox.SelectionStart = posizione + 1

        End If

    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, moving the focus to FifthBox each time.
    ''' </summary>
    Private Sub ModeRadioB_CheckedChanged(sender As Object, e As EventArgs) Handles ModeRadioB.CheckedChanged

        FifthBox.Focus()

    End Sub

    ''' <summary>
    ''' Clearing FifthBox raises its TextChanged handler, which does nothing for empty text; the
    ''' next apply then stores an empty Nu.
    ''' </summary>
    Private Sub ModeRadioA_CheckedChanged(sender As Object, e As EventArgs) Handles ModeRadioA.CheckedChanged

        FifthBox.Clear()
        StatusLabel.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Closes without writing anything to DetailTable or to a file.
    ''' </summary>
    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click

        Close()

    End Sub

    ''' <summary>
    ''' Empties a zero amount so typing starts from a blank box. CInt rounds, so "0.4" is also
    ''' cleared while "1" is kept; text that cannot be converted ends up in Catch, which puts back
    ''' the saved text.
    ''' </summary>
    Private Sub AmountBox_GotFocus(sender As Object, e As EventArgs) Handles AmountBox.GotFocus

        Dim o As String = AmountBox.Text

        Try

            If CInt(AmountBox.Text) = 0 Then
                AmountBox.Text = String.Empty
            End If

        Catch
            AmountBox.Text = o
        End Try

    End Sub

    ''' <summary>
    ''' An emptied box becomes "0" before formatting, so it does not stay blank after losing focus;
    ''' both assignments raise AmountBox_TextChanged.
    ''' </summary>
    Private Sub AmountBox_LostFocus(sender As Object, e As EventArgs) Handles AmountBox.LostFocus

        If AmountBox.Text = String.Empty Then
            AmountBox.Text = "0"
        End If

        If AmountBox.Text <> String.Empty Then
            AmountBox.Text = FormatCurrency(AmountBox.Text, NumDigitsAfterDecimal:=-1, IncludeLeadingDigit:=Microsoft.VisualBasic.TriState.UseDefault, UseParensForNegativeNumbers:=Microsoft.VisualBasic.TriState.UseDefault, GroupDigits:=Microsoft.VisualBasic.TriState.UseDefault)
        End If

    End Sub

End Class
