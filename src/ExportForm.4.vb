' Keeps a results grid's derived columns and totals in step after the user finishes editing a
' cell. The handler first recomputes five derived cells on the edited row from that row's own
' values. It then rebuilds eight summed columns on the group row whose identifier matches the
' edited row; group rows carry the marker Decode(-413579115) and member rows carry
' Decode(-413575833). Finally it adds up all group rows into grid row index 1. Cells are reached
' by column key, directly or through late-bound CallByName calls on Object-typed loop variables,
' and every key and marker comes from StringDecoder.Decode.
Partial Public NotInheritable Class ExportForm
    Inherits Form

    ''' <summary>
    ''' One Font instance, 8 point bold, created once per form and assigned to every group-row and
    ''' total-row cell styled below, so those cells all share this object rather than each getting
    ''' its own.
    ''' </summary>
    Private ReadOnly boldCellFont As New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)

    ''' <summary>
    ''' Runs after each committed cell edit in ResultsGrid; e.RowIndex and e.ColumnIndex identify
    ''' the edited cell, and every later step reads the grid fresh through GetResultsGrid().
    ''' </summary>
    Private Sub RecalculateTotals(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellEndEdit
        ' When the multiplier cell keyed -413584025 equals the decoded sentinel, it is rewritten
        ' as 1, so the products computed below use 1 for it.
        If GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413576004) Then GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 1
        ' The five derived cells are recomputed only when the edited column's header text equals
        ' the key of the base-value column (-413584056); edits to other columns skip straight to
        ' the regrouping below.
        If GetResultsGrid().Columns(e.ColumnIndex).HeaderCell.Value.ToString() = StringDecoder.Decode(-413584056) Then
            ' With base A=10, multiplier M=2, divisor D=4 and addend B=3, the five results are
            ' A*M=20, A/D=2.5, A+B=13, (A+B)*M=26 and (A+B)/D=3.25; the cell values are Object, so
            ' these are late-bound VB operators and / always yields a floating-point result.
            GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575130)).Value = GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Value * GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).Value
            GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575079)).Value = GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Value / GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584124)).Value
            GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575044)).Value = GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Value + GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574943)).Value
            ' The parenthesised sum is evaluated before multiplying, so the multiplier applies to
            ' base plus addend, not to the base alone.
            GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575063)).Value = (GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Value + GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574943)).Value) * GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).Value
            GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413576171)).Value = (GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Value + GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574943)).Value) / GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584124)).Value
        End If
        ' Declared As Object so the loops below can be driven by late-bound CallByName calls
        ' instead of typed row members.
        Dim Row As Object
        Dim Row1 As Object
        Dim t As Object

        ' The outer pass visits every grid row but acts only on group rows; the eight voceSomma
        ' values are declared inside the loop and reset to 0 for each row visited.
        For Each Row1 In GetResultsGrid().Rows
            Dim voceSomma1 As Double = 0
            Dim voceSomma2 As Double = 0
            Dim voceSomma3 As Double = 0
            Dim voceSomma4 As Double = 0
            Dim voceSomma5 As Double = 0
            Dim voceSomma6 As Double = 0
            Dim voceSomma7 As Double = 0
            Dim voceSomma8 As Double = 0

            ' A Get call on the row with the marker column key, then a Get on the returned object,
            ' reads the marker value; only rows whose marker equals Decode(-413579115) are treated
            ' as group rows.
            If CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413579115) Then
                ' The identifier is read from the edited row (e.RowIndex), not from Row1, so every
                ' group row is compared against the same identifier during one edit.
                Dim xxIdentificativoRigaVoce As Integer = CInt(GetResultsGrid().Rows(e.RowIndex).Cells(StringDecoder.Decode(-413583929)).Value)

                ' Each of these eight calls applies the shared bold font to one of the summed
                ' columns on the current group row; this happens for every group row, before its
                ' identifier is compared.
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584037)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575011)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574943)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575152)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575130)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)
                CallByName(CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575063)), StringDecoder.Decode(-413576028), CallType.Get), StringDecoder.Decode(-413576024), CallType.Set, boldCellFont)

                ' The inner pass rescans the whole grid for member rows whose identifier cell
                ' equals the edited row's identifier, so each group row's sums are rebuilt from
                ' scratch rather than adjusted by the edit alone.
                For Each Row In GetResultsGrid().Rows
                    If CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413575833) AndAlso CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get) = xxIdentificativoRigaVoce Then
                        ' A blank cell is written back into the member row as 0, so the grid
                        ' itself changes and the following addition always sees a number.
                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584037)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584037)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        ' Late-bound addition of the cell value to the running Double; the same
                        ' read, blank check and add pattern repeats for all eight columns, in the
                        ' same column order used for the bold font and for the write-back.
                        voceSomma1 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584037)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma1

                        ' This column, like the other checks, replaces Nothing, an empty string
                        ' or a database null.
                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575011)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575011)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma2 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575011)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma2

                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574943)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574943)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma3 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574943)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma3

                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575152)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575152)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma4 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575152)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma4

                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma5 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma5

                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575130)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575130)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma6 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575130)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma6

                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma7 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma7

                        If Convert.ToString(CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575063)), StringDecoder.Decode(-413575889), CallType.Get)) = String.Empty Then
                            CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575063)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                        End If
                        voceSomma8 = CallByName(CallByName(Row, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575063)), StringDecoder.Decode(-413575889), CallType.Get) + voceSomma8
                    End If
                Next

                ' The sums are written only into the group row whose own identifier matches the
                ' edited row's; other group rows keep their previous values even though their sums
                ' were also computed.
                If CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get) = xxIdentificativoRigaVoce Then
                    ' The eight writes follow the column order used when summing, so voceSomma1 to
                    ' voceSomma8 each land in the column they were read from.
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584037)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma1)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575011)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma2)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574943)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma3)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575152)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma4)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma5)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575130)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma6)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma7)
                    CallByName(CallByName(Row1, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575063)), StringDecoder.Decode(-413575889), CallType.Let, voceSomma8)
                End If
            End If
        Next

        ' The grand totals must be computed after the regrouping loop so that the group row just
        ' rewritten contributes its new sums.
        Dim totale1 As Double = 0
        Dim totale2 As Double = 0
        Dim totale3 As Double = 0
        Dim totale4 As Double = 0
        Dim totale5 As Double = 0
        Dim totale6 As Double = 0
        Dim totale7 As Double = 0
        Dim totale8 As Double = 0
        ' Every group row is summed here, matched or not; unlike the member-row pass, cell values
        ' are added without a blank check.
        For Each t In GetResultsGrid().Rows
            If CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413579115) Then
                totale1 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584037)), StringDecoder.Decode(-413575889), CallType.Get) + totale1
                totale2 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575011)), StringDecoder.Decode(-413575889), CallType.Get) + totale2
                totale3 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574943)), StringDecoder.Decode(-413575889), CallType.Get) + totale3
                totale4 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575152)), StringDecoder.Decode(-413575889), CallType.Get) + totale4
                totale5 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Get) + totale5
                totale6 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575130)), StringDecoder.Decode(-413575889), CallType.Get) + totale6
                totale7 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413575889), CallType.Get) + totale7
                totale8 = CallByName(CallByName(t, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575063)), StringDecoder.Decode(-413575889), CallType.Get) + totale8
            End If
        Next

        ' Row index 1, the grid's second row, is the fixed target for the grand totals; a grid
        ' with fewer than two rows makes this indexer throw.
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584037)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575011)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413574943)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575152)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584056)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575130)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575044)).Style.Font = boldCellFont
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575063)).Style.Font = boldCellFont
        ' Totals overwrite whatever row index 1 already held, in the same column order as the
        ' eight summed columns above.
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584037)).Value = totale1
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575011)).Value = totale2
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413574943)).Value = totale3
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575152)).Value = totale4
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584056)).Value = totale5
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575130)).Value = totale6
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575044)).Value = totale7
        GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575063)).Value = totale8
    End Sub
End Class
