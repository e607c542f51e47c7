' Keeps a grid of chapter header rows (tipo "ro") and their item rows (tipo "voce") consistent
' with the editor's text boxes. UpdateSubtotals sums a chapter's item prices into its header row,
' then refreshes TextBoxCapitolo from GetTotalAmount, which totals every header. ValidateGroupName
' normalizes the chapter code typed in TxtArticoloAnalisi, checks it against other headers and
' writes it into the nearest header at or above the selection. ApplyCurrentCode and
' ApplyGroupLabel run that validation through RevalidateGroupName before copying a value across
' the current chapter's rows, and ClearGroupStatus writes "NO" over the same span of rows.
Partial Public NotInheritable Class GridEditorForm
    Inherits Form


    ''' <summary>
    ''' selectedRow must lie from 0 to Rows.Count. The sums go into the header row held by
    ''' rowIndexToSkip. If no "ro" row is reached, or the selected row is neither "ro" nor "voce",
    ''' rowIndexToSkip keeps its default of 0, so row 0 receives the result (cleared cells when
    ''' nothing was summed).
    ''' </summary>
    Sub UpdateSubtotals(ByVal selectedRow As Integer)

        Dim codiceCorrente As String = TxtArticoloAnalisi.Text

        ' CONTROLLO SE LA LAVORAZIONE E' RO
        Dim rowIndex As Integer
        'TARIF.

        Dim sumPrezzoTar As Double = 0
        Dim sumPrezzoVar As Double = 0
        Dim rowIndexToSkip As Integer
        ' A selectedRow equal to Rows.Count points past the last row, so the upward walk starts at
        ' the last row and subtotals the chapter that ends the grid.
        If selectedRow = DataGridView1.Rows.Count Then


            ' Walks upward over item rows and stops at the first header, which becomes the row
            ' that receives the sums.
            For rowIndex = selectedRow - 1 To 0 Step -1
                Dim cell As DataGridViewCell
                cell = DataGridView1.Rows(rowIndex).Cells("tipo")
                If LCase(cell.Value) = "ro" Then

                    rowIndexToSkip = rowIndex

                    Exit For


                End If


                If LCase(DataGridView1.Rows(rowIndex).Cells("tipo").Value) = "voce" Then
                    ' A tariff price counts only when the item has no varied price. For example,
                    ' items with tariffs 10.50 and 4.25, where the second has a varied price, add
                    ' only 10.50.
                    If DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value <> String.Empty AndAlso DataGridView1.Rows(rowIndex).Cells("Prezzo_Variato").Value = String.Empty Then
                        sumPrezzoTar = sumPrezzoTar + DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value


                    End If

                    ' CBool is true for any nonzero value, so negative custom prices are added
                    ' too, while zero is skipped.
                    If CBool(DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value) Then
                        sumPrezzoVar = sumPrezzoVar + DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value
                    End If

                End If

            Next

        Else

            ' Unlike the LCase tests inside the loops, this test matches "ro" exactly. A selected
            ' header subtotals the chapter above it, whose header is the previous "ro" row.
            If DataGridView1.Rows(selectedRow).Cells("tipo").Value = "ro" Then
                For rowIndex = selectedRow - 1 To 0 Step -1
                    Dim cell As DataGridViewCell
                    cell = DataGridView1.Rows(rowIndex).Cells("tipo")
                    If LCase(cell.Value) = "ro" Then

                        rowIndexToSkip = rowIndex

                        Exit For


                    End If

                    If LCase(DataGridView1.Rows(rowIndex).Cells("tipo").Value) = "voce" Then
                        If DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value <> String.Empty AndAlso DataGridView1.Rows(rowIndex).Cells("Prezzo_Variato").Value = String.Empty Then
                            sumPrezzoTar = sumPrezzoTar + DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value


                        End If

                        If CBool(DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value) Then
                            sumPrezzoVar = sumPrezzoVar + DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value
                        End If

                    End If
                Next
            ElseIf DataGridView1.Rows(selectedRow).Cells("tipo").Value = "voce" Then
                ' Not (tipo <> "ro") is true only on a header, so this loop sums the selected item
                ' and the items below it, up to the next chapter.
                For rowIndex = selectedRow To DataGridView1.Rows.Count - 1
                    If Not DataGridView1.Rows(rowIndex).Cells("tipo").Value <> "ro" Then
                        Exit For
                    End If

                    If LCase(DataGridView1.Rows(rowIndex).Cells("tipo").Value) = "voce" Then
                        If DataGridView1.Rows(rowIndex).Cells("Prezzo_Variato").Value = String.Empty AndAlso DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value <> String.Empty Then
                            sumPrezzoTar = sumPrezzoTar + DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value


                        End If

                        If CBool(DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value) Then
                            sumPrezzoVar = sumPrezzoVar + DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value
                        End If

                    End If
                Next


                ' The upward pass adds the items above the selection up to the chapter's own
                ' header. Together the two passes cover the whole chapter: items 5 and 7 above
                ' plus 3 below give 15.
                For rowIndex = selectedRow - 1 To 0 Step -1
                    Dim cell As DataGridViewCell
                    cell = DataGridView1.Rows(rowIndex).Cells("tipo")
                    If LCase(cell.Value) = "ro" Then

                        rowIndexToSkip = rowIndex

                        Exit For


                    End If

                    If LCase(DataGridView1.Rows(rowIndex).Cells("tipo").Value) = "voce" Then
                        If DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value <> String.Empty AndAlso DataGridView1.Rows(rowIndex).Cells("Prezzo_Variato").Value = String.Empty Then
                            sumPrezzoTar = sumPrezzoTar + DataGridView1.Rows(rowIndex).Cells("Prezzo_Tariffa").Value


                        End If

                        If CBool(DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value) Then
                            sumPrezzoVar = sumPrezzoVar + DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value
                        End If

                    End If
                Next

            End If

        End If


        ' A header that has its own varied price gets its tariff cell cleared, even when the items
        ' sum to a positive amount.
        If sumPrezzoTar > 0 Then
            If DataGridView1.Rows(rowIndexToSkip).Cells("Prezzo_Variato").Value <> String.Empty Then
                DataGridView1.Rows(rowIndexToSkip).Cells("Prezzo_Tariffa").Value = String.Empty

            Else
                DataGridView1.Rows(rowIndexToSkip).Cells("Prezzo_Tariffa").Value = FormatNumber(sumPrezzoTar.ToString)

            End If
        Else
            DataGridView1.Rows(rowIndexToSkip).Cells("Prezzo_Tariffa").Value = String.Empty
        End If

        If sumPrezzoVar > 0 Then
            ' The custom-price total is stored as a raw Double rather than as formatted text, and
            ' GetTotalAmount reads these header values back with IsNumeric.
            DataGridView1.Rows(rowIndexToSkip).Cells("prezzo_personalizzato").Value = sumPrezzoVar
        Else
            DataGridView1.Rows(rowIndexToSkip).Cells("prezzo_personalizzato").Value = String.Empty
        End If

        ' Refreshes the overall total after each subtotal change. For example, headers holding 100
        ' and 20.5 show "120.50".
        TextBoxCapitolo.Text = GetTotalAmount().ToString("N2")


    End Sub

    ''' <summary>
    ''' Adds the custom-price cell of every row whose tipo is exactly "ro". Non-numeric or empty
    ''' cells are skipped, and a grid with no headers returns 0.
    ''' </summary>
    Function GetTotalAmount() As Double

        Dim rowIndex As Integer
        'TARIF.
        Dim sumPrezzoTar As Double = 0

        For rowIndex = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(rowIndex).Cells("tipo").Value = "ro" Then
                If IsNumeric(DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value) Then
                    sumPrezzoTar = sumPrezzoTar + DataGridView1.Rows(rowIndex).Cells("prezzo_personalizzato").Value
                End If

            End If
        Next
        Return sumPrezzoTar

    End Function

    Sub ValidateGroupName()


        ' A read-only code box means the code is not being edited, so nothing is validated or
        ' written.
        If TxtArticoloAnalisi.ReadOnly = True Then Exit Sub

        Dim rowIndex As Integer
        If DataGridView1.SelectedRows.Count > 0 Then
            rowIndex = DataGridView1.SelectedRows(0).Index
        Else
            rowIndex = DataGridView1.CurrentCell.RowIndex
        End If

        Dim indexPrimoCodiceCapitolo As Integer
        ' Finds the nearest header at or above the row. If there is none, the index stays 0.
        For i As Integer = rowIndex To 0 Step -1

            If DataGridView1.Rows(i).Cells("tipo").Value = "ro" Then
                indexPrimoCodiceCapitolo = i

                Exit For
            End If
        Next


        ' Only a code that differs from the header's current code is normalized and checked.
        If DataGridView1.Rows(indexPrimoCodiceCapitolo).Cells("cod_voce_breve").Value <> TxtArticoloAnalisi.Text Then
            Dim nuovoTesto As String
            Dim nuovoTesto2 As String
            nuovoTesto = TxtArticoloAnalisi.Text

            Dim parti As String() = Split(nuovoTesto, "**")
            Dim primaParte As String = parti(0)
            nuovoTesto2 = Microsoft.VisualBasic.Right(nuovoTesto, nuovoTesto.Length - primaParte.Length)


            ' Dashes become "**" separators. Text with no separator gets "** " and then a trailing
            ' space, so "ABC" becomes "ABC**  ".
            If InStr(TxtArticoloAnalisi.Text, "-") > 0 Then
                TxtArticoloAnalisi.Text = Replace(TxtArticoloAnalisi.Text, "-", "**")
            End If

            If Split(TxtArticoloAnalisi.Text, "**").Count = 1 Then
                TxtArticoloAnalisi.Text = TxtArticoloAnalisi.Text & "** "
            End If

            If Split(TxtArticoloAnalisi.Text, "**").Count = 2 Then
                TxtArticoloAnalisi.Text = TxtArticoloAnalisi.Text & " "
            End If

            ' On a duplicate the prompt asks whether to rename anyway: OK renames, Cancel resets the
            ' textbox to the header's code.
            Dim StrMsgBox As String = "NO"
            Dim i As Integer
            For i = 0 To DataGridView1.Rows.Count - 1
                ' Looks for a duplicate among the other headers only, so the chapter's own header
                ' never counts as a clash.
                If DataGridView1.Rows(i).Cells("tipo").Value = "ro" And i <> indexPrimoCodiceCapitolo AndAlso DataGridView1.Rows(i).Cells("cod_voce_breve").Value = TxtArticoloAnalisi.Text Then
                    StrMsgBox = MsgBox("ATTENZIONE! " & TxtArticoloAnalisi.Text & " è un codice già presente. Vuoi rinominare il capitolo " & TxtArticoloAnalisi.Text & "?", MsgBoxStyle.OkCancel, "Rinomina")
                    Exit For

                End If
            Next

            ' StrMsgBox stays "NO" when no duplicate was found. Otherwise it holds the MsgBox
            ' result converted to text, which is why it is compared with CStr(MsgBoxResult.Ok).
            If StrMsgBox = "NO" Or StrMsgBox = CStr(MsgBoxResult.Ok) Then

                ' Only codes with at least three "**" parts reach the header. "A-B-C" becomes
                ' "A**B**C" and is written, while "A-B" becomes "A**B " and is left out.
                If Split(TxtArticoloAnalisi.Text, "**").Count >= 3 Then
                    nuovoTesto = TxtArticoloAnalisi.Text
                    If DataGridView1.Rows(indexPrimoCodiceCapitolo).Cells("cod_voce_breve").Value <> nuovoTesto Then
                        DataGridView1.Rows(indexPrimoCodiceCapitolo).Cells("cod_voce_breve").Value = nuovoTesto
                    End If
                End If


            Else
                TxtArticoloAnalisi.Text = DataGridView1.Rows(indexPrimoCodiceCapitolo).Cells("cod_voce_breve").Value

            End If


        End If

    End Sub

    Sub ApplyCurrentCode()

        ' Without a current cell there is no chapter to update, so the method does nothing.
        If DataGridView1.CurrentCell IsNot Nothing Then
            Dim codice As String = TxtCodiceCorrente.Text
            Dim rowIndex As Integer = DataGridView1.CurrentCell.RowIndex

            ' Validation runs only when the row's value differs from the new code, and it runs
            ' before the code box is read below.
            If DataGridView1.Rows(rowIndex).Cells(StringDecoder.Decode(-413574667)).Value <> codice Then
                RevalidateGroupName()
            End If

            ' Read after the possible validation, so the loops compare against the normalized
            ' code.
            Dim gruppo As String = TxtArticoloAnalisi.Text

            Dim i As Integer
            ' Both loops stop at a "ro" row whose cod_voce_breve differs from gruppo, and the upward
            ' loop also stops after writing the chapter's own header. Item
            ' rows never stop them, and rowIndex is written by both loops.
            For i = rowIndex To DataGridView1.Rows.Count - 1
                If Not (DataGridView1.Rows(i).Cells("cod_voce_breve").Value = gruppo Or DataGridView1.Rows(i).Cells("tipo").Value <> "ro") Then
                    Exit For
                End If
                DataGridView1.Rows(i).Cells(StringDecoder.Decode(-413574667)).Value = codice
            Next

            For i = rowIndex To 0 Step -1
                If Not (DataGridView1.Rows(i).Cells("tipo").Value <> "ro" Or DataGridView1.Rows(i).Cells("cod_voce_breve").Value = gruppo) Then
                    Exit For
                End If
                DataGridView1.Rows(i).Cells(StringDecoder.Decode(-413574667)).Value = codice
                If DataGridView1.Rows(i).Cells("tipo").Value = "ro" Then
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Thin wrapper, so callers that change a chapter value go through one entry point into
    ''' ValidateGroupName.
    ''' </summary>
    Sub RevalidateGroupName()

        ValidateGroupName()

    End Sub

    Sub ClearGroupStatus()

        ' CurrentCell must be set, because its RowIndex is read without a check. Unlike the other
        ' two updaters, this method reads the code box without validating it first.
        Dim rowIndex As Integer = DataGridView1.CurrentCell.RowIndex
        Dim gruppo As String = TxtArticoloAnalisi.Text

        Dim i As Integer
        For i = rowIndex To DataGridView1.Rows.Count - 1
            If Not (DataGridView1.Rows(i).Cells("cod_voce_breve").Value = gruppo Or DataGridView1.Rows(i).Cells("tipo").Value <> "ro") Then
                Exit For
            End If
            ' Uses the same stop rules as ApplyCurrentCode, so the "NO" marker covers the same
            ' rows of the chapter.
            DataGridView1.Rows(i).Cells(StringDecoder.Decode(-413574972)).Value = "NO"
        Next

        For i = rowIndex To 0 Step -1
            If Not (DataGridView1.Rows(i).Cells("tipo").Value <> "ro" Or DataGridView1.Rows(i).Cells("cod_voce_breve").Value = gruppo) Then
                Exit For
            End If
            DataGridView1.Rows(i).Cells(StringDecoder.Decode(-413574972)).Value = "NO"
            If DataGridView1.Rows(i).Cells("tipo").Value = "ro" Then
                Exit For
            End If
        Next

    End Sub

    Sub ApplyGroupLabel()

        Dim etichetta As String = TxtEtichettaGruppo.Text
        Dim rowIndex As Integer = DataGridView1.CurrentCell.RowIndex
        ' gruppo is read again after validation, so the loops match the text as rewritten by
        ' ValidateGroupName.
        Dim gruppo As String = TxtArticoloAnalisi.Text

        ' The label cell of the current row decides whether validation is needed. An unchanged
        ' label skips it.
        If DataGridView1.Rows(rowIndex).Cells(StringDecoder.Decode(-413574662)).Value <> etichetta Then
            RevalidateGroupName()
            gruppo = TxtArticoloAnalisi.Text
        End If

        Dim i As Integer
        For i = rowIndex To DataGridView1.Rows.Count - 1
            If Not (DataGridView1.Rows(i).Cells("cod_voce_breve").Value = gruppo Or DataGridView1.Rows(i).Cells("tipo").Value <> "ro") Then
                Exit For
            End If
            DataGridView1.Rows(i).Cells(StringDecoder.Decode(-413574662)).Value = etichetta
        Next

        For i = rowIndex To 0 Step -1
            If Not (DataGridView1.Rows(i).Cells("tipo").Value <> "ro" Or DataGridView1.Rows(i).Cells("cod_voce_breve").Value = gruppo) Then
                Exit For
            End If
            DataGridView1.Rows(i).Cells(StringDecoder.Decode(-413574662)).Value = etichetta
            If DataGridView1.Rows(i).Cells("tipo").Value = "ro" Then
                Exit For
            End If
        Next

    End Sub
End Class
