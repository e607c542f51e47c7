' Recomputes the form's money fields when an event fires: the sixth box becomes the third box
' minus the seventh, and that result minus the fourth box fills the seventeenth and eighteenth
' boxes. When the quantity box holds a positive number, it also walks ResultsTable twice and
' prices each row from its price text and usage, splitting rows by whether their category sorts
' before or equals the category label. For each row, both passes check service entries of the same
' type in the manager form's item grid and in GridEditorForm.ChangeTable, adding matched amounts
' to form-level totals. The equal-category total from these service matches is shown in the
' sixteenth box.
Partial Public NotInheritable Class DataEntryForm2
    Inherits Form

    Private Sub RecalculateTotals3(ByVal sender As Object, ByVal e As EventArgs)


        ' The text boxes are subtracted as strings, so this relies on late-bound conversion of
        ' both texts to numbers. For example, "100" minus "30" gives 70, and the next line formats
        ' it as currency.
        GetSixthTextBox().Text = GetThirdTextBox().Text - GetSeventhTextBox().Text
        GetSixthTextBox().Text = FormatCurrency(GetSixthTextBox().Text)
        ' The text is parsed to Double for this comparison; an empty or non-numeric quantity
        ' counts as not positive.
        Dim quantity As Double
        If Double.TryParse(GetQuantityTextBox().Text, quantity) AndAlso quantity > 0 Then
            ' This is the first pass: only rows whose category compares below the label text
            ' count. Their amounts go to SecondAmount, and their safety-service matches go to
            ' FourthAmount.
            For Each row As Object In ResultsTable.Rows
                If row.Item("categoria") < GetTwentyFirstLabel().Text Then
                    'lavoro ma solo a quelle prima delle queste
                    If row.Item("prezzo").Contains(",") Then
                        ' A price containing a comma keeps only the part before the first comma,
                        ' and the product is divided by 100. For example, "12,50" with usage 4
                        ' gives 12 * 4 / 100 = 0.48.
                        SecondAmount = SecondAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                    ElseIf row("prezzo").EndsWith("sc/mq") Then
                        ' A price ending in "sc/mq" has the suffix removed and is trimmed, then
                        ' multiplied by usage. For example, "3 sc/mq" with usage 2 gives 6.
                        SecondAmount = SecondAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                    Else
                        SecondAmount = SecondAmount + (CDbl(row("prezzo")) * row("impiego"))
                    End If

                    ' Each grid row of genre SERV with a matching type and a true safety cell adds
                    ' this row's amount again. Two such grid rows would therefore add it twice.
                    For Each serviceRow As Object In AppContext.GetForms().GetManagerForm().GetItemsGrid().Rows
                        If serviceRow.Cells("genere").Value = "SERV" Then
                            If serviceRow.Cells("tipo").Value = row.Item("tipo") And serviceRow.Cells("sicurezza").Value Then

                                If row.Item("prezzo").Contains(",") Then
                                    FourthAmount = FourthAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                                ElseIf row("prezzo").EndsWith("sc/mq") Then
                                    FourthAmount = FourthAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                                Else
                                    FourthAmount = FourthAmount + (row("prezzo") * row("impiego"))
                                End If

                            End If
                        End If
                    Next
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        ' Only the first SERV row of matching type is acted on. If its safety flag
                        ' is false, the loop ends with nothing added. Otherwise the amount is
                        ' added to FourthAmount and also to SecondAmount, and then the loop exits.
                        For Each serviceRow As Object In GridEditorForm.ChangeTable.Rows
                            If serviceRow.Item("genere") = "SERV" Then
                                If serviceRow.Item("tipo") = row.Item("tipo") Then
                                    If Not CBool(serviceRow.Item("sicurezza")) Then Exit For

                                    If row.Item("prezzo").Contains(",") Then
                                        FourthAmount = FourthAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                                    ElseIf row("prezzo").EndsWith("sc/mq") Then
                                        FourthAmount = FourthAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                                    Else
                                        FourthAmount = FourthAmount + (row("prezzo") * row("impiego"))
                                    End If

                                    ' Each branch here ends with Exit For, so at most one
                                    ' change-table row contributes per results row.
                                    If row.Item("prezzo").Contains(",") Then
                                        SecondAmount = SecondAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                                        Exit For
                                    ElseIf row("prezzo").EndsWith("sc/mq") Then
                                        SecondAmount = SecondAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                                        Exit For
                                    Else
                                        SecondAmount = SecondAmount + (CDbl(row("prezzo")) * row("impiego"))
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            ' Only these two totals are zeroed before the second pass. SecondAmount and
            ' FourthAmount are not reset in this method and keep whatever they held before.
            FifthAmount = 0
            ThirdAmount = 0
            For Each row As Object In ResultsTable.Rows
                ' This is the second pass: it uses the same three price formats and the same
                ' service matching, but only for rows whose category equals the label text. The
                ' row amounts go to ThirdAmount and the safety-service matches go to FifthAmount.
                If row.Item("categoria") = GetTwentyFirstLabel().Text Then
                    'lavoro ma solo a quelle uguali alla categoria
                    If row.Item("prezzo").Contains(",") Then
                        ThirdAmount = ThirdAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                    ElseIf row("prezzo").EndsWith("sc/mq") Then
                        ThirdAmount = ThirdAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                    Else
                        ThirdAmount = ThirdAmount + (CDbl(row("prezzo")) * row("impiego"))
                    End If

                    For Each serviceRow As Object In AppContext.GetForms().GetManagerForm().GetItemsGrid().Rows
                        If serviceRow.Cells("genere").Value = "SERV" Then
                            If serviceRow.Cells("tipo").Value = row.Item("tipo") And serviceRow.Cells("sicurezza").Value Then

                                If row.Item("prezzo").Contains(",") Then
                                    FifthAmount = FifthAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                                ElseIf row("prezzo").EndsWith("sc/mq") Then
                                    FifthAmount = FifthAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                                Else
                                    FifthAmount = FifthAmount + (row("prezzo") * row("impiego"))
                                End If

                            End If
                        End If
                    Next
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                        ' As in the first pass, a false safety flag on the first matching SERV row
                        ' stops the loop without adding anything. A true flag adds the amount once
                        ' to FifthAmount and once to ThirdAmount.
                        For Each serviceRow As Object In GridEditorForm.ChangeTable.Rows
                            If serviceRow.Item("genere") = "SERV" Then
                                If serviceRow.Item("tipo") = row.Item("tipo") Then
                                    If Not CBool(serviceRow.Item("sicurezza")) Then Exit For

                                    If row.Item("prezzo").Contains(",") Then
                                        FifthAmount = FifthAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                                    ElseIf row("prezzo").EndsWith("sc/mq") Then
                                        FifthAmount = FifthAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                                    Else
                                        FifthAmount = FifthAmount + (row("prezzo") * row("impiego"))
                                    End If

                                    If row.Item("prezzo").Contains(",") Then
                                        ThirdAmount = ThirdAmount + ((CDbl(Split(row.Item("prezzo"), ",")(0)) * row.Item("impiego")) / 100)
                                        Exit For
                                    ElseIf row("prezzo").EndsWith("sc/mq") Then
                                        ThirdAmount = ThirdAmount + (CDbl(Trim(Replace(row("prezzo"), "sc/mq", String.Empty))) * row("impiego"))
                                        Exit For
                                    Else
                                        ThirdAmount = ThirdAmount + (CDbl(row("prezzo")) * row("impiego"))
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            ' The displayed value is only the equal-category safety-service total. It is assigned
            ' as a number and formatted below.
            GetSixteenthTextBox().Text = FifthAmount
        End If

        ' When the quantity was not positive, the box keeps its earlier text. An empty box is set
        ' to 0 so the currency formatting has a number to work on.
        If GetSixteenthTextBox().Text = String.Empty Then GetSixteenthTextBox().Text = 0
        GetSixteenthTextBox().Text = FormatCurrency(GetSixteenthTextBox().Text)
        ' The sixth box already holds currency-formatted text at this point, so this subtraction
        ' depends on that text converting back to a number.
        GetSeventeenthTextBox().Text = GetSixthTextBox().Text - GetFourthTextBox().Text
        ' The eighteenth box copies the difference before it is formatted, and both boxes are then
        ' formatted separately. An empty result is left empty rather than formatted.
        GetEighteenthTextBox().Text = GetSeventeenthTextBox().Text
        If Not GetSeventeenthTextBox().Text = String.Empty Then GetSeventeenthTextBox().Text = FormatCurrency(GetSeventeenthTextBox().Text)
        If Not GetEighteenthTextBox().Text = String.Empty Then GetEighteenthTextBox().Text = FormatCurrency(GetEighteenthTextBox().Text)

    End Sub

End Class
