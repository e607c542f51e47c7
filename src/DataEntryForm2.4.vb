' Writes the values typed into this form as one row of GridEditorForm.ArchiveTable, the table
' shared with the grid editor. If the table's last row already has the same name as the name box,
' that row is deleted first, so the save replaces it instead of adding a second entry. Numeric
' boxes are parsed with CDbl, and empty ones are stored as 0. ValueOrZero applies the same rule to
' the derived difference and to the formatted value. If parsing fails, the new row is taken out
' again and the exception is rethrown. On success the table is flagged as savable and passed to
' ActivationState.SortTableByColumn.
Partial Public NotInheritable Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The table must hold every column named here, because DataRow.Item looks each column up by
    ''' the decoded name and throws ArgumentException for a name it does not have.
    ''' </summary>
    Public Sub SaveEntryRow()

        ' Rows.Count includes rows marked Deleted, so i is the index that Rows.Add will give the
        ' new row; for example, 3 rows give i = 3.
        Dim i As Integer = GridEditorForm.ArchiveTable.Rows.Count

        ' Only the last row is compared, so a matching name higher up is not replaced and a new
        ' row is appended. AndAlso keeps Rows(i - 1) from being read when the table is empty.
        If i > 0 AndAlso GridEditorForm.ArchiveTable.Rows(i - 1).Item(StringDecoder.Decode(-413581489)) = GetNameTextBox().Text Then
            ' Take 3 rows where the last one matches. If that row was added since the last
            ' AcceptChanges, it leaves Rows at once and i becomes 2. If it was unchanged, it is
            ' only marked Deleted and i stays 3.
            GridEditorForm.ArchiveTable.Rows(i - 1).Delete()
            ' Resetting i to the row count keeps it equal to the index of the next appended row,
            ' whether or not the deleted row is still held in the table.
            i = GridEditorForm.ArchiveTable.Rows.Count
        End If

        ' Both branches write the same fields.
        Try
        ' i = 0 is reached when the table starts empty, or when its only row was replaced and
        ' removed outright. The two branches differ only in the order of their last two writes.
        If i = 0 Then
            GridEditorForm.ArchiveTable.Rows.Add()
            ' Rows(i) is the row Rows.Add just created, because i equals the count before that
            ' call.
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581489)) = GetNameTextBox().Text
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581445)) = GetDescriptionTextBox().Text
            ' This column gets the text of a label, not of an input box.
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413593639)) = GetTwentyFirstLabel().Text
            ' This column is set to 0 on every save, whatever the form shows.
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581679)) = 0
            ' An empty box is stored as 0. Other text goes through CDbl, which parses with the
            ' current culture and throws on non-numeric text. Because the row was already added, a
            ' throw removes it from the table again.
            If Not GetFirstTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576763)) = CDbl(GetFirstTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576763)) = 0
            End If
            If Not GetSecondTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576731)) = CDbl(GetSecondTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576731)) = 0
            End If
            If Not GetThirdTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576935)) = CDbl(GetThirdTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576935)) = 0
            End If
            If Not GetFifthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576904)) = CDbl(GetFifthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576904)) = 0
            End If
            If Not GetEighthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577500)) = CDbl(GetEighthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577500)) = 0
            End If
            If Not GetNinthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576874)) = CDbl(GetNinthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576874)) = 0
            End If
            If Not GetTenthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576887)) = CDbl(GetTenthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576887)) = 0
            End If
            If Not GetEleventhTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576858)) = CDbl(GetEleventhTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576858)) = 0
            End If
            If Not GetSeventhTextBox().Text = String.Empty Then
                ' The boxes are not written in numeric order: the seventh and the sixth come after
                ' the eleventh.
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577057)) = CDbl(GetSeventhTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577057)) = 0
            End If
            If Not GetSixthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577035)) = CDbl(GetSixthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577035)) = 0
            End If
            If Not GetSixteenthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577046)) = CDbl(GetSixteenthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577046)) = 0
            End If
            If Not GetSeventeenthTextBox().Text = String.Empty Then
                ' The seventeenth box is stored here and also subtracted below, so non-numeric
                ' text in it throws at this line, before the difference is computed.
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577009)) = CDbl(GetSeventeenthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577009)) = 0
            End If
            ' An empty eighteenth or seventeenth box counts as 0 here, as in the columns above.
            ' For example, 12.50 and 10.00 store a difference of 2.50.
            Dim DifferenzaDiPrezzo As Double = ValueOrZero(GetEighteenthTextBox().Text) - ValueOrZero(GetSeventeenthTextBox().Text)
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413565749)) = DifferenzaDiPrezzo
            ' FormatNumber stores text in the current culture's default number format. For
            ' example, under a culture with two decimals and comma grouping, 1234.5 becomes
            ' "1,234.50" and an empty box gives "0.00".
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581683)) = FormatNumber(ValueOrZero(GetEighteenthTextBox().Text))

        Else

            ' Here i is the row count after any replacement, so the new row goes at the end, after
            ' any rows still marked Deleted.
            GridEditorForm.ArchiveTable.Rows.Add()
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581489)) = GetNameTextBox().Text
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581445)) = GetDescriptionTextBox().Text
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413593639)) = GetTwentyFirstLabel().Text
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581679)) = 0
            If Not GetFirstTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576763)) = CDbl(GetFirstTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576763)) = 0
            End If
            If Not GetSecondTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576731)) = CDbl(GetSecondTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576731)) = 0
            End If
            If Not GetThirdTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576935)) = CDbl(GetThirdTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576935)) = 0
            End If
            If Not GetFifthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576904)) = CDbl(GetFifthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576904)) = 0
            End If
            If Not GetEighthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577500)) = CDbl(GetEighthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577500)) = 0
            End If
            If Not GetNinthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576874)) = CDbl(GetNinthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576874)) = 0
            End If
            If Not GetTenthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576887)) = CDbl(GetTenthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576887)) = 0
            End If
            If Not GetEleventhTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576858)) = CDbl(GetEleventhTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413576858)) = 0
            End If
            If Not GetSeventhTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577057)) = CDbl(GetSeventhTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577057)) = 0
            End If
            If Not GetSixthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577035)) = CDbl(GetSixthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577035)) = 0
            End If
            If Not GetSixteenthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577046)) = CDbl(GetSixteenthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577046)) = 0
            End If
            If Not GetSeventeenthTextBox().Text = String.Empty Then
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577009)) = CDbl(GetSeventeenthTextBox().Text)
            Else
                GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413577009)) = 0
            End If
            ' This branch writes the formatted value before the difference and the other branch
            ' writes it after, so the stored result is the same.
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413581683)) = FormatNumber(ValueOrZero(GetEighteenthTextBox().Text))
            Dim DifferenzaDiPrezzo As Double = ValueOrZero(GetEighteenthTextBox().Text) - ValueOrZero(GetSeventeenthTextBox().Text)
            GridEditorForm.ArchiveTable.Rows(i).Item(StringDecoder.Decode(-413565749)) = DifferenzaDiPrezzo
        End If
        Catch
            ' A row is removed only if Rows.Add succeeded, so only the row appended in this call
            ' can be removed. The bare Throw then passes the original exception on with its stack
            ' trace.
            If GridEditorForm.ArchiveTable.Rows.Count > i Then GridEditorForm.ArchiveTable.Rows.RemoveAt(i)
            Throw
        End Try

        ' This is set after either branch.
        GridEditorForm.IsSaveEnabled = True
        ' This line is reached only when every write succeeded, because the Catch rethrows.
        ' Sorting comes after all the writes, since they reach the new row by its index i.
        ActivationState.SortTableByColumn(GridEditorForm.ArchiveTable, StringDecoder.Decode(-413565722))

    End Sub

    ''' <summary>
    ''' Applies the same rule as the inline checks above: empty text gives 0, and other text goes
    ''' through CDbl, which throws if the text is not a number in the current culture.
    ''' </summary>
    Private Function ValueOrZero(text As String) As Double
        ' In Visual Basic, = treats Nothing as equal to String.Empty, so a Nothing text also
        ' yields 0.
        Return If(text = String.Empty, 0, CDbl(text))
    End Function

End Class
