Imports Prezziario
Imports System.Xml

' The price calculators, the revaluation by period and the measurement breakdown grid, driven as
' the program drives them, behind the licence check.
Public Class CalculatorTests

    ' ---- Offer price change (PriceCalculatorForm on ListinoCaricato.ListaSoggetto) ----

    ' Fills the loaded list, types the prefix and the signed percentage, validates them as leaving
    ' the boxes does, then confirms. Returns the list, whose rows the test reads.
    Private Shared Function ChangeOffer(prefix As String, adjustment As String, codArt As Integer, ParamArray rows As String()()) As ListinoCaricato
        ' The loaded list is one shared form instance, so its rows and RigheSalvate are cleared
        ' first. Otherwise rows left by an earlier test would shift the row indexes and saved-row
        ' lists that the assertions read.
        Dim listino As ListinoCaricato = AppContext.Forms.ListinoCaricato
        listino.ListaSoggetto.Rows.Clear()
        listino.RigheSalvate.Clear()
        For Each r As String() In rows
            ' Each array fills the columns in order. The assertions show the third value is the
            ' Prz cell and the fourth the PrzO cell; the first is the row type and the second the
            ' code that the prefix is matched against.
            listino.ListaSoggetto.Rows.Add(r)
        Next
        ' The Finally sets CodArt back to 0 even when an assertion fails. With 0 the calculator
        ' changes nothing, as OfferChangesNothingWithoutAnArticleCode shows, so a later test does
        ' not inherit an article code.
        ActivationState.CodArt = codArt
        Try
            Dim f As PriceCalculatorForm = AppContext.Forms.PriceCalculatorForm
            f.Show()
            ' The prefix goes into PercentBox and the signed percentage into AdjustmentBox,
            ' whatever the box names suggest.
            f.PercentBox.Text = prefix
            f.AdjustmentBox.Text = adjustment
            ' ValidateChildren runs each box's validation as losing focus would. That is where a
            ' bad value is cleared, as the reject test shows; a plain PerformClick would skip it.
            f.ValidateChildren()
            f.ApplyButton.PerformClick()
            ' On success Apply closes the dialog, so a form still alive here means the change was
            ' refused.
            Assert.True(f.IsDisposed)
        Finally
            ActivationState.CodArt = 0
        End Try
        Return listino
    End Function

    ''' <summary>
    ''' Returns Object because the cell holds either a plain string or a FormatCurrency result, and
    ''' the assertions compare against both kinds.
    ''' </summary>
    Private Shared Function Prz(listino As ListinoCaricato, i As Integer) As Object
        Return listino.ListaSoggetto.Rows(i).Cells("Prz").Value
    End Function

    <Fact>
    Public Sub OfferDiscountChangesTheSRowsOfThePrefixAndSavesThem()
        ' Worked example: prefix "12" with -10 on 50 gives 50 - 10% = 45. Rows 0 and 3 are type S
        ' and start with "12", so they change. Row 1 has another prefix and row 2 is type A, so
        ' both keep "50".
        Dim listino As ListinoCaricato = ChangeOffer("12", "-10", 1,
            {"S", "12.01", "50", ""},
            {"S", "13.01", "50", ""},
            {"A", "12.02", "50", ""},
            {"S", "12.03", "50" & PriceCalculatorForm.fCf, "50"})

        Assert.Equal(FormatCurrency("45", 2), Prz(listino, 0))
        Assert.Equal("50", Prz(listino, 1))
        Assert.Equal("50", Prz(listino, 2))
        ' A price carrying the fCf suffix keeps the suffix and is not currency formatted, and its
        ' PrzO cell gets the bare new value. A plain price comes back through FormatCurrency
        ' instead.
        Assert.Equal("45" & PriceCalculatorForm.fCf, Prz(listino, 3))
        Assert.Equal("45", listino.ListaSoggetto.Rows(3).Cells("PrzO").Value)
        ' RigheSalvate holds the indexes of the changed rows in row order.
        Assert.Equal({0, 3}, listino.RigheSalvate.ToArray())
    End Sub

    <Fact>
    Public Sub NoSignRaisesAndPlusMarksUpOnThePriceShare()
        ' An empty prefix lets every S row through. An unsigned 10 is a plain markup on the price:
        ' 50 + 10% = 55.
        Dim listino As ListinoCaricato = ChangeOffer("", "10", 1, {"S", "7", "50", ""}, {"S", "8", "50" & PriceCalculatorForm.fCf, "50"})
        Assert.Equal(FormatCurrency("55", 2), Prz(listino, 0))
        Assert.Equal("55" & PriceCalculatorForm.fCf, Prz(listino, 1))

        ' A signed plus works on the price share instead: 80 * 100 / (100 - 20) = 100. A plain
        ' markup would have given 96.
        listino = ChangeOffer("", "+20", 1, {"S", "7", "80", ""}, {"S", "8", "80" & PriceCalculatorForm.fCf, "80"})
        Assert.Equal(FormatCurrency("100", 2), Prz(listino, 0))
        Assert.Equal("100" & PriceCalculatorForm.fCf, Prz(listino, 1))
    End Sub

    <Fact>
    Public Sub OfferChangesNothingWithoutAnArticleCode()
        ' The row matches both type and prefix, yet with CodArt 0 no price changes and no row is
        ' recorded as saved.
        Dim listino As ListinoCaricato = ChangeOffer("12", "-10", 0, {"S", "12.01", "50", ""})
        Assert.Equal("50", Prz(listino, 0))
        Assert.Empty(listino.RigheSalvate)
    End Sub

    <Fact>
    Public Sub OfferRejectsABadPrefixOrPercentageAndAsksForTheParameters()
        ' Apply is refused here, so the dialog stays open and the Finally has to dispose it.
        Dim f As PriceCalculatorForm = AppContext.Forms.PriceCalculatorForm
        Try
            f.Show()
            ' MessageBoxes collects the texts of the message boxes raised while it is in scope,
            ' which the assertions then read.
            Using boxes As New MessageBoxes()
                f.PercentBox.Text = "12..05"
                f.AdjustmentBox.Text = "dieci"
                f.ValidateChildren()
                ' "12..05" is not a number and "dieci" is a word, so validation empties both
                ' boxes.
                Assert.Equal(String.Empty, f.PercentBox.Text)
                Assert.Equal(String.Empty, f.AdjustmentBox.Text)
                f.ApplyButton.PerformClick()
                ' Three texts in all, and the last click adds the request for the parameters
                ' because both boxes are now empty.
                Assert.Equal(3, boxes.Texts.Count)
                Assert.Contains("Compilare i parametri per la creazione/modifica dell'offerta.Nessun_valore", boxes.Texts)
            End Using
            Assert.False(f.IsDisposed)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' The increase works on the price share (price * 100 / (100 - x)), so +100 or more has no
    ' price; the box refuses it and Apply then asks for the parameters, leaving the list as it was.
    <Fact>
    Public Sub OfferRefusesAnIncreaseOfAHundredOrMoreAndLeavesThePricesAlone()
        Dim listino As ListinoCaricato = AppContext.Forms.ListinoCaricato
        listino.ListaSoggetto.Rows.Clear()
        listino.RigheSalvate.Clear()
        ' The row gets a suffixed price of 80 and a PrzO of 80. Both are checked afterwards to
        ' prove nothing moved.
        listino.ListaSoggetto.Rows.Add({"S", "8", "80" & PriceCalculatorForm.fCf, "80"})
        ActivationState.CodArt = 1
        Dim f As PriceCalculatorForm = AppContext.Forms.PriceCalculatorForm
        Try
            f.Show()
            Using boxes As New MessageBoxes()
                ' Only the percentage is typed. +100 would make the divisor 100 - 100 = 0, so the
                ' box refuses it.
                f.AdjustmentBox.Text = "+100"
                f.ValidateChildren()
                f.ApplyButton.PerformClick()
                Assert.Equal("80", listino.ListaSoggetto.Rows(0).Cells("PrzO").Value)
                Assert.Equal("80" & PriceCalculatorForm.fCf, Prz(listino, 0))
                Assert.Empty(listino.RigheSalvate)
                Assert.Equal(String.Empty, f.AdjustmentBox.Text)
                ' The order matters: validation's refusal comes first, then Apply's request for
                ' the parameters.
                Assert.Equal({"L'aumento deve essere inferiore a 100.", "Compilare i parametri per la creazione/modifica dell'offerta.Nessun_valore"}, boxes.Texts.ToArray())
            End Using
        Finally
            f.Dispose()
            ActivationState.CodArt = 0
        End Try
    End Sub

    ' ---- SAL settings (PriceCalculatorForm2, opened as SettingsForm by GridEditorForm.14) ----

    ' Opens the dialog as the grid editor names it, on an empty SAL (DetailTable without rows).
    Private Shared Sub WithSalSettings(test As Action(Of PriceCalculatorForm2))
        ' The shared DetailTable is swapped for an empty one, so the dialog's Load sees an SAL
        ' without rows. The Finally puts the saved table back.
        Dim saved As DataTable = MainForm2.DetailTable
        MainForm2.DetailTable = New DataTable()
        ' The grid editor that opens the dialog has loaded: its grid takes no new rows by hand.
        Dim grid As DataGridView = AppContext.Forms.Elenco_Prezzi.DataGridView1
        Dim addRows As Boolean = grid.AllowUserToAddRows
        ' The grid setting is changed before Show and restored in the Finally, so later tests see
        ' the grid as they left it.
        grid.AllowUserToAddRows = False
        Dim f As PriceCalculatorForm2 = AppContext.Forms.SettingsForm
        Try
            Using boxes As New MessageBoxes()
                f.Show()
                ' On an empty SAL, opening the dialog raises no message.
                Assert.Empty(boxes.Texts)
            End Using
            ' The test body runs after Show, so Load has already filled the boxes the body reads.
            test(f)
        Finally
            f.Dispose()
            grid.AllowUserToAddRows = addRows
            MainForm2.DetailTable = saved
        End Try
    End Sub

    <Fact>
    Public Sub SalSettingsRateTheRemainderFirstAndTheAmountAfter()
        WithSalSettings(
            Sub(f)
                Assert.Equal(FormatCurrency(0), f.AmountBox.Text)
                ' The discounted rows' share, as Load sums it from the grid.
                f.TotalPercent = 300
                f.IncludeCheckBox.Checked = True
                f.AmountBox.Text = "1000"
                ' With IncludeCheckBox checked, the remainder is the amount minus TotalPercent:
                ' 1000 - 300 = 700.
                Assert.Equal(FormatCurrency(700), f.RemainderBox.Text)
                f.PercentBox1.Text = "10"
                f.PercentBox2.Text = "5"
                ' The first rate applies to the remainder (10% of 700 = 70). The second applies to
                ' the whole amount (5% of 1000 = 50).
                Assert.Equal(FormatCurrency(70), f.ResultAmountBox1.Text)
                Assert.Equal(FormatCurrency(50), f.ResultAmountBox2.Text)
                ' The remainder is floored at zero.
                f.AmountBox.Text = "100"
                ' 100 - 300 = -200 is floored to 0, so the first rate gives 0 while the second
                ' still gives 5% of 100 = 5.
                Assert.Equal(FormatCurrency(0), f.RemainderBox.Text)
                Assert.Equal(FormatCurrency(0), f.ResultAmountBox1.Text)
                Assert.Equal(FormatCurrency(5), f.ResultAmountBox2.Text)
            End Sub)
    End Sub

    ' Each priced row (C "P") adds its Rit_Mt times its own quantity; a quantity that is no number
    ' counts as zero.
    <Fact>
    Public Sub SalSettingsTotalEachPricedRowWithItsOwnQuantity()
        Dim grid As DataGridView = AppContext.Forms.Elenco_Prezzi.DataGridView1
        ' The columns are added by name so the loop can address cells by name. The Finally removes
        ' them to leave the shared grid as it was.
        Dim names As String() = {"C", "SC", "Qta", "Prz", "Rit_%", "Rit_Mt"}
        Dim addRows As Boolean = grid.AllowUserToAddRows
        grid.AllowUserToAddRows = False
        For Each name As String In names
            grid.Columns.Add(name, name)
        Next
        ' Four rows, each with Rit_Mt 10. Only "3" reads as a number, so the base is 3 * 10 + 0 +
        ' 0 + 0 = 30.
        For Each quantity As Object In {"3", "", "a corpo", DBNull.Value}
            Dim row As DataGridViewRow = grid.Rows(grid.Rows.Add())
            row.Cells("C").Value = "P"
            row.Cells("SC").Value = False
            row.Cells("Qta").Value = quantity
            row.Cells("Rit_Mt").Value = "10"
        Next
        Try
            ' BaseAmount is read once the dialog's Load has walked the grid.
            WithSalSettings(Sub(f) Assert.Equal(30.0, f.BaseAmount))
        Finally
            ' The rows are cleared before their columns are removed.
            grid.Rows.Clear()
            For Each name As String In names
                grid.Columns.Remove(name)
            Next
            grid.AllowUserToAddRows = addRows
        End Try
    End Sub

    <Fact>
    Public Sub SalSettingsRefuseRatesOutOfRangeOrNotNumeric()
        WithSalSettings(
            Sub(f)
                f.IncludeCheckBox.Checked = True
                f.AmountBox.Text = "1000"
                ' 20 is typed before the capture starts and is accepted: 20% of 1000 = 200.
                f.PercentBox3.Text = "20"
                Using boxes As New MessageBoxes()
                    ' Each bad value raises its own message, in typing order: the percentage range
                    ' message for 150, then the number message for "x" and again for "y".
                    f.PercentBox3.Text = "150"
                    f.PercentBox4.Text = "x"
                    f.ReserveBox1.Text = "y"
                    Dim notANumber As String = "Il valore deve essere un numero (usare le virgole ""."" come separatore"
                    Assert.Equal({"Il valore deve essere percentuale (da 0 a 100)", notANumber, notANumber}, boxes.Texts.ToArray())
                End Using
                ' The refused 150 leaves the result from the accepted 20 in place. Box 4 never had
                ' a valid rate, so its result stays empty.
                Assert.Equal(FormatCurrency(200), f.ResultAmountBox3.Text)
                Assert.Equal(String.Empty, f.ResultAmountBox4.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SalAdvanceShowsInTheStatusLineUntilAModeIsClicked()
        WithSalSettings(
            Sub(f)
                f.FifthBox.Text = "5"
                ' Typing the advance writes it to the status line at once.
                Assert.Equal("A acconto 5", f.StatusLabel.Text)
                ' Clicking a mode clears the status line.
                f.ModeRadioB.PerformClick()
                Assert.Equal(String.Empty, f.StatusLabel.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SalAmountLeftEmptyReadsAsZero()
        WithSalSettings(
            Sub(f)
                f.IncludeCheckBox.Checked = True
                ' The dialog and the box must really hold focus, or moving focus to PercentBox1
                ' would not raise the leave-time handling. DoEvents lets the queued focus messages
                ' run before the check.
                f.Activate()
                f.AmountBox.Focus()
                f.AmountBox.Text = String.Empty
                f.PercentBox1.Focus()
                Application.DoEvents()
                Assert.Equal(FormatCurrency(0), f.AmountBox.Text)
            End Sub)
    End Sub

    ' ---- Price revaluation by period (InterestCalculatorForm) ----

    Private Shared Function Elemento(inizio As String, fine As String, base As String) As XmlNode
        ' Builds one Elemento node. "_x0020_" is how XML element names encode a space.
        Dim doc As New XmlDocument()
        doc.LoadXml("<Elemento><TIPO>R</TIPO><Data_x0020_Inizio>" & inizio & "</Data_x0020_Inizio><Data_x0020_Fine>" & fine &
                    "</Data_x0020_Fine><Base_x0020_Falda_x0020_Relativi>" & base & "</Base_x0020_Falda_x0020_Relativi></Elemento>")
        Return doc.DocumentElement
    End Function

    ' Opens the form on a price file; the licence key is refused, so Load stops with its message.
    Private Shared Function OpenRevaluation(boxes As MessageBoxes) As InterestCalculatorForm
        ' The file holds only a root with an Id, which is enough for Load to open it and then
        ' stop.
        Dim file As String = Path.Combine(Path.GetTempPath(), "prezziario_analisi_test.xml")
        IO.File.WriteAllText(file, "<Prezziario Id=""A1""/>")
        MainForm2.RecordFilePath = file
        Dim f As InterestCalculatorForm = AppContext.Forms.InterestCalculatorForm
        f.Show()
        ' Load shows exactly one message, starting with the text and a carriage return. Since Load
        ' stopped there, the data table is still empty.
        Assert.StartsWith("Apertura Analisi Prezzi " & Chr(13), boxes.Texts.Single())
        Assert.Empty(f.Data.Table.Rows)
        Return f
    End Function

    <Fact>
    Public Sub RevaluationSumsOverlapDaysTimesRateTimesBaseOver365()
        Dim f As InterestCalculatorForm = Nothing
        Try
            Using boxes As New MessageBoxes()
                f = OpenRevaluation(boxes)
            End Using
            ' What Load adds for each Elemento of the price file.
            f.Data.Aggiungi(Elemento("2019-07-01", "2020-07-01", "2"))
            f.Data.Aggiungi(Elemento("2020-07-01", "2020-12-31", "3"))
            f.Data.Aggiungi(Elemento("2021-01-01", "2021-06-30", "4"))
            f.ReferenceTextBox.Text = "1"
            f.DescriptionTextBox.Text = "2"
            f.CategoryTextBox.Text = "3"
            f.FilePathTextBox.Text = "AP.01"
            f.AmountTextBox.Text = "100"
            f.RateTextBox.Text = "100"
            ' CStr writes the dates in the current culture's short form.
            f.StartDateTextBox.Text = CStr(New Date(2020, 1, 1))
            f.EndDateTextBox.Text = CStr(New Date(2020, 12, 31))

            f.CalculateButton.PerformClick()

            Dim giorni = f.Data.Table.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Giorni"))).ToArray()
            ' Days are counted inside the period 2020-01-01 to 2020-12-31. The first element
            ' covers 1 Jan to 1 Jul 2020 (31+29+31+30+31+30 = 182 days). The second covers 1 Jul
            ' to 31 Dec (183 days). The third starts after the period, so it gets 0.
            Assert.Equal({182, 183, 0}, giorni)
            ' With amount 100 and rate 100: 100*2*182/365 ≈ 99.73, plus 100*3*183/365 ≈ 150.41,
            ' gives about 250.14.
            Dim total As Double = 0 + 100 * 2 * 182 / 365 + 100 * 3 * 183 / 365 + 0
            ' The expected total goes through ToString and FormatCurrency, so both sides are
            ' formatted the same way.
            Assert.Equal(FormatCurrency(total.ToString), f.TotalTextBox.Text)

            f.OpenReportButton.PerformClick()
            ' A successful calculation lets the report button open the composer form, which the
            ' Finally closes.
            Assert.True(AppContext.Forms.CompositoreRicalcoli.Visible)
        Finally
            AppContext.Forms.CompositoreRicalcoli.Close()
            If f IsNot Nothing Then f.Dispose()
            MainForm2.RecordFilePath = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub RevaluationNeedsEveryFieldAndAPeriodThatMovesForward()
        Dim f As InterestCalculatorForm = Nothing
        Try
            Using boxes As New MessageBoxes()
                f = OpenRevaluation(boxes)
                ' The Load message is cleared so only the Calculate messages are compared.
                boxes.Texts.Clear()
                ' With every field empty, Calculate raises one message, for the first missing
                ' field.
                f.CalculateButton.PerformClick()
                f.ReferenceTextBox.Text = "1"
                f.DescriptionTextBox.Text = "2"
                f.CategoryTextBox.Text = "3"
                f.FilePathTextBox.Text = "AP.01"
                f.AmountTextBox.Text = "100"
                f.RateTextBox.Text = "100"
                f.StartDateTextBox.Text = CStr(New Date(2020, 1, 1))
                f.EndDateTextBox.Text = CStr(New Date(2020, 1, 1))
                ' Now all fields are filled, but the start and end dates are equal, so the period
                ' is refused.
                f.CalculateButton.PerformClick()
                Assert.Equal({"Inserire Indice Cellulare", "Periodo valutazione errato"}, boxes.Texts.ToArray())
            End Using
            ' Neither click produced a total, so the report button does not open the composer.
            Assert.Equal(String.Empty, f.TotalTextBox.Text)
            f.OpenReportButton.PerformClick()
            Assert.False(AppContext.Forms.CompositoreRicalcoli.Visible)
        Finally
            If f IsNot Nothing Then f.Dispose()
            MainForm2.RecordFilePath = Nothing
        End Try
    End Sub

    ' ---- Measurement breakdown grid (ExportForm) ----

    <Fact>
    Public Sub BreakdownWithNoItemsSaysSoAndExportWritesTheOpenFile()
        Dim saved As DataTable = GridEditorForm.MainTable
        ' The shared MainTable is swapped for an empty one so the grid has no items. The Finally
        ' restores it.
        GridEditorForm.MainTable = New DataTable()
        Dim file As String = Path.Combine(Path.GetTempPath(), "prezziario_export_test.xml")
        ' Any old export file is deleted first, so File.Exists later proves that Submit wrote it.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim f As ExportForm = AppContext.Forms.ExportForm
        Try
            ' At Show time the current file path is empty.
            MainForm2.CurrentFilePath = String.Empty
            Using boxes As New MessageBoxes()
                f.Show()
                ' With no items, opening the form raises exactly one message, and the remarks box
                ' stays empty.
                Assert.Equal({StringDecoder.Decode(-413574458)}, boxes.Texts.ToArray())
            End Using
            Assert.Equal(String.Empty, f.RemarksTextBox.Text)

            ' The path is set only after Show, and Submit writes the export there and closes the
            ' form.
            MainForm2.CurrentFilePath = file
            f.SubmitButton.PerformClick()
            Assert.True(IO.File.Exists(file))
            Assert.True(f.IsDisposed)
        Finally
            f.Dispose()
            MainForm2.CurrentFilePath = String.Empty
            GridEditorForm.MainTable = saved
        End Try
    End Sub

End Class
