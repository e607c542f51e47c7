' Recomputes cells of PriceGrid rows in one super category around a starting row. RecalculateRows2
' takes its percentages from PercentTextBox and ImportPercentTextBox and starts at the current
' cell. RecalculateRow takes them from the cells of a given row. Each method scans down from the
' start row to the last row, then back up toward row 0, so the start row is handled twice. Both
' scans stop at a row whose (-413594229) cell holds the (-413579115) value while its supercat cell
' differs. FillMatchingRows reuses that span to copy ReferencePriceTextBox.Text, and ShowEditPanel
' and HideEditPanel toggle EditPanel.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class GridEditorForm
    Inherits Form

    ''' <summary>
    ''' Modifica la percentuale (X.XX) e l'importo della Super Categoria di prima impostando/cancellando anche i riferimenti alla voce/categoria
    ''' </summary>
    Public Sub RecalculateRows2()
        ' npercper multiplies the (-413584037) cell, while npercimp is a percentage of the
        ' (-413584124) cell.
        Dim npercper As Double
        Dim npercimp As Double
        ' Non-numeric text falls back to 0, and the box is reset to 0 so it shows the value
        ' actually used.
        If IsNumeric(PercentTextBox.Text) Then
            npercper = PercentTextBox.Text
        Else
            npercper = 0
            PercentTextBox.Text = 0
        End If
        ' The decoded (-413579079) token is stripped before the numeric test. If the rest is not
        ' numeric, npercimp becomes 100 and the box is cleared, and that empty text is later
        ' written into every scanned row.
        If IsNumeric(Trim(Replace(ImportPercentTextBox.Text, StringDecoder.Decode(-413579079), String.Empty))) = True Then
            npercimp = Trim(Replace(ImportPercentTextBox.Text, StringDecoder.Decode(-413579079), String.Empty))
        Else
            npercimp = 100
            ImportPercentTextBox.Text = String.Empty
        End If


        ' nuovo
        Dim VocePres As Boolean
        ' Rows whose (-413583877) cell equals supercat are the ones whose percentage cell gets
        ' rewritten in both scans.
        Dim supercat As String
        supercat = String.Empty
        supercat = SuperCategoryTextBox.Text

        Dim i1, j1, k1 As Integer
        Dim typeCell As DataGridViewCell
        Dim callArgs As Object()
        Dim copyBack As Boolean()
        Dim typeValue As Object

        ' CurrentCell must be set; if it is Nothing, reading RowIndex throws a
        ' NullReferenceException.
        i1 = PriceGrid.CurrentCell.RowIndex

        If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413579106)).Value <> ImportPercentTextBox.Text Then
        End If
        ' VocePres records that a (-413579115) row has already been taken, so the downward scan
        ' stops at the second one.
        VocePres = False
        For k1 = i1 To PriceGrid.Rows.Count - 1
            ' A row with any (-413594229) value other than (-413579115) always continues. A
            ' (-413579115) row continues only if its supercat cell matches. For example, the rows
            ' "other, other, marker with another super category" process two rows and stop at the
            ' third.
            If Not (PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413583877)).Value = supercat Or PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115)) Then
                Exit For
            Else
                ' The first matching (-413579115) row is processed and sets VocePres. A later one
                ' exits here before anything in it is written.
                If PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) And VocePres = False Then
                    VocePres = True
                Else
                    VocePres = True
                    If PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                        Exit For
                    End If
                End If
            End If
            ' The (-413594229) cell value is passed by reference to a Strings method whose name is
            ' decoded at run time, so the method can change the argument.
            typeCell = PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413594229))
            callArgs = New Object() {typeCell.Value}
            copyBack = New Boolean() {True}
            ' Through late binding, copyBack(0) reports whether the by-reference argument was
            ' written back.
            typeValue = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), callArgs, Nothing, Nothing, copyBack)
            ' Copying callArgs(0) back keeps the cell in step with any change the late-bound call
            ' made to its argument.
            If copyBack(0) Then typeCell.Value = callArgs(0)
            ' Only rows whose late-bound result equals the (-413575833) value get their
            ' (-413575011) cell recomputed.
            If typeValue = StringDecoder.Decode(-413575833) Then
                '  beh, invece che cancellare la riga, cancello il riferimento alla categoria/voce

                If PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    ' This branch depends on the (-413579106) value the row held before this pass,
                    ' because the row is overwritten further down. For example, a (-413584037)
                    ' value of 50 with npercper 2 gives 100.
                    PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413575011)).Value = PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584037)).Value * npercper
                Else   ' (caso in modifica)---------------------------------------------------------------
                    ' An empty (-413584124) cell gets a decoded default first, so the
                    ' multiplication below has an operand.
                    If PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty Then PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584124)).Value = StringDecoder.Decode(-413571326)
                    ' This applies npercimp as a percentage; for example, 200 with npercimp 15
                    ' gives (200*15)/100 = 30.
                    PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413575011)).Value = (PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584124)).Value * npercimp) / 100
                    ' The percentage cell is centered and set to the bare token, since the amount
                    ' now comes from the percentage field.
                    PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584025)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413579079)
                End If
            End If
            ' This runs before the test below, so the test sees the text box contents just copied
            ' into the row.
            PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413579106)).Value = ImportPercentTextBox.Text
            ' Rows of other super categories pass through the scan and keep their percentage cell
            ' unchanged.
            If PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413583877)).Value = supercat Then
                If PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584025)).Value = npercper
                Else
                    ' FormatPercent divides by 100 and shows two decimals; for example, "15"
                    ' becomes 0.15, shown as 15.00% in a culture that uses a dot.
                    PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413584025)).Value = FormatPercent(PriceGrid.Rows(k1).Cells(StringDecoder.Decode(-413579106)).Value / 100, 2)
                End If
            End If
        Next
        ' VocePres is reset so the upward scan tracks its own (-413579115) rows independently of
        ' the downward one.
        VocePres = False
        ' Starting at i1 again means the start row is recomputed a second time, with the same
        ' inputs.
        For j1 = i1 To 0 Step -1
            ' This uses the same stop rule as the downward scan, applied to the row being visited.
            If Not (PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) Or PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413583877)).Value = supercat) Then Exit For
            ' This test reads row i1, not j1. If the start row holds (-413579115), the upward scan
            ' does nothing; otherwise it stops just after the first (-413579115) row it processed.
            If Not (PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) And VocePres = False) Then
                Exit For
            End If
            typeCell = PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413594229))
            callArgs = New Object() {typeCell.Value}
            copyBack = New Boolean() {True}
            typeValue = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), callArgs, Nothing, Nothing, copyBack)
            If copyBack(0) Then typeCell.Value = callArgs(0)
            If typeValue = StringDecoder.Decode(-413575833) Then
                '  beh, invece che cancellare la riga, cancello il riferimento alla categoria/voce

                If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413575011)).Value = PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584037)).Value * npercper
                Else   ' (caso in modifica)---------------------------------------------------------------
                    If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty Then PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584124)).Value = StringDecoder.Decode(-413571326)
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413575011)).Value = (PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584124)).Value * npercimp) / 100
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413579079)
                End If
            End If
            ' Setting VocePres only after the row is processed lets that (-413579115) row itself
            ' be included.
            If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then VocePres = True
            If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413583877)).Value = supercat Then
                If ImportPercentTextBox.Text = String.Empty Then
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Value = npercper
                Else
                    ' The text box is read directly here, which matches the downward scan because
                    ' the same text is written into the row afterwards.
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Value = FormatPercent(ImportPercentTextBox.Text / 100, 2)
                End If
            End If
            ' Unlike the downward scan, the row is written only after its percentage cell has been
            ' set.
            PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413579106)).Value = ImportPercentTextBox.Text
        Next

    End Sub
    ''' <summary>
    ''' Modifica la percentuale (X.XX) e l'importo della Super Categoria di prima impostando/cancellando anche i riferimenti alla voce/categoria
    ''' </summary>
    Public Sub RecalculateRow(ByVal e As Integer)

        ' Neither value is reset when its cell is empty: npercper stays 0 by default.
        Dim npercper As Double
        Dim npercimp As Double
        Dim nprecimp As String = String.Empty
        Dim gicu As Integer = e
        ' In VB string comparison, a Nothing cell also counts as empty here.
        If PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413584025)).Value <> String.Empty Then
            ' After the token is stripped, the remaining text is implicitly converted to Double;
            ' non-numeric text throws InvalidCastException.
            npercper = Trim(Replace(PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413584025)).Value, StringDecoder.Decode(-413579079), String.Empty))
        End If
        If PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413579106)).Value <> String.Empty Then
            npercimp = CDbl(PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413579106)).Value)
            ' The CDbl round-trip normalizes the text that is written back; for example, "15.00"
            ' is stored in every scanned row as "15".
            nprecimp = npercimp.ToString
        Else
            npercimp = 0
            nprecimp = String.Empty
        End If


        ' nuovo
        Dim VocePres As Boolean
        Dim supercat As String
        supercat = String.Empty
        ' The super category comes from row e itself, not from SuperCategoryTextBox.
        supercat = PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413583877)).Value

        Dim i1, j1 As Integer
        Dim typeCell As DataGridViewCell
        Dim callArgs As Object()
        Dim copyBack As Boolean()
        Dim typeValue As Object

        ' The scans mirror RecalculateRows2, with gicu in place of the current cell and nprecimp
        ' in place of the text box text.
        VocePres = False
        ' Rows are scanned from e downward to the grid end using the same stop rules as
        ' RecalculateRows2.
        For i1 = gicu To PriceGrid.Rows.Count - 1
            If Not (PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413583877)).Value = supercat Or PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115)) Then
                Exit For
            Else
                If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) And VocePres = False Then
                    VocePres = True
                Else
                    VocePres = True
                    If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                        Exit For
                    End If
                End If
            End If
            typeCell = PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413594229))
            callArgs = New Object() {typeCell.Value}
            copyBack = New Boolean() {True}
            typeValue = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), callArgs, Nothing, Nothing, copyBack)
            If copyBack(0) Then typeCell.Value = callArgs(0)
            If typeValue = StringDecoder.Decode(-413575833) Then
                '  beh, invece che cancellare la riga, cancello il riferimento alla categoria/voce

                If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413575011)).Value = PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584037)).Value * npercper
                Else   ' (caso in modifica)---------------------------------------------------------------
                    If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty Then PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584124)).Value = StringDecoder.Decode(-413571326)
                    PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413575011)).Value = (PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584124)).Value * npercimp) / 100
                    PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584025)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413579079)
                End If
            End If
            ' Here nprecimp plays the role of the text box text in RecalculateRows2, including the
            ' empty case when row e had no (-413579106) value.
            PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413579106)).Value = nprecimp
            If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413583877)).Value = supercat Then
                If PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584025)).Value = npercper
                Else
                    PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413584025)).Value = FormatPercent(PriceGrid.Rows(i1).Cells(StringDecoder.Decode(-413579106)).Value / 100, 2)
                End If
            End If
        Next
        VocePres = False
        ' Row gicu is revisited first, and the test below reads row gicu on every step.
        For j1 = gicu To 0 Step -1
            If Not (PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) Or PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413583877)).Value = supercat) Then Exit For
            ' If row gicu holds (-413579115), this exits at once, so only the downward scan
            ' changes anything.
            If Not (PriceGrid.Rows(gicu).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) And VocePres = False) Then
                Exit For
            End If
            typeCell = PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413594229))
            callArgs = New Object() {typeCell.Value}
            copyBack = New Boolean() {True}
            typeValue = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), callArgs, Nothing, Nothing, copyBack)
            If copyBack(0) Then typeCell.Value = callArgs(0)
            If typeValue = StringDecoder.Decode(-413575833) Then
                '  beh, invece che cancellare la riga, cancello il riferimento alla categoria/voce

                If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413575011)).Value = PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584037)).Value * npercper
                Else   ' (caso in modifica)---------------------------------------------------------------
                    If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty Then PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584124)).Value = StringDecoder.Decode(-413571326)
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413575011)).Value = (PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584124)).Value * npercimp) / 100
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413579079)
                End If
            End If
            If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then VocePres = True
            If PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413583877)).Value = supercat Then
                ' An empty nprecimp means row e had no (-413579106) value, so the raw npercper is
                ' written instead of a formatted percentage.
                If nprecimp = String.Empty Then
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Value = npercper
                Else
                    ' The already parsed npercimp is used here, not the cell text; for example,
                    ' 12.5 becomes 0.125, shown as 12.50%.
                    PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413584025)).Value = FormatPercent(npercimp / 100, 2)
                End If
            End If
            PriceGrid.Rows(j1).Cells(StringDecoder.Decode(-413579106)).Value = nprecimp
        Next


    End Sub
    ''' <summary>
    ''' Modifica la percentuale (Y.YY) e l'importo della Super Categoria di prima impostando/cancellando anche i riferimenti al prezzo di riferimento
    ''' </summary>
    Public Sub FillMatchingRows()
        Dim e As Integer
        ' The text is copied as is, with no numeric check.
        Dim npercper As String = ReferencePriceTextBox.Text


        ' nuovo
        Dim maincat As String
        maincat = String.Empty
        maincat = SuperCategoryTextBox.Text


        Dim i, j As Integer
        ' As in RecalculateRows2, CurrentCell must not be Nothing.
        i = PriceGrid.CurrentCell.RowIndex
        For j = i To PriceGrid.Rows.Count - 1
            ' This uses the same stop rule as the other scans, but with no VocePres limit, so
            ' every matching (-413579115) row within the span is passed through.
            If Not (PriceGrid.Rows(j).Cells(StringDecoder.Decode(-413583877)).Value = maincat Or PriceGrid.Rows(j).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115)) Then Exit For
            ' Only rows of maincat receive the text; other rows in the span are passed over
            ' unchanged.
            If PriceGrid.Rows(j).Cells(StringDecoder.Decode(-413583877)).Value = maincat Then
                PriceGrid.Rows(j).Cells(StringDecoder.Decode(-413594357)).Value = npercper
            End If
        Next
        ' The start row is written again, with the same value.
        For e = i To 0 Step -1
            If Not (PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) Or PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413583877)).Value = maincat) Then Exit For
            If PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413583877)).Value = maincat Then
                PriceGrid.Rows(e).Cells(StringDecoder.Decode(-413594357)).Value = npercper
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows EditPanel in the mode set in CalcMode, with only FirstEditorBox visible.
    ''' </summary>
    Private Sub ShowEditPanel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditPanel.Visible = True
        EditTitleLabel.Text = StringDecoder.Decode(-413566377)
        ' CalcMode stays set after the panel closes, because HideEditPanel does not reset it.
        CalcMode = StringDecoder.Decode(-413562869)
        SecondEditorBox.Visible = False
        ThirdEditorBox.Visible = False
        FirstEditorBox.Visible = True
        ' The buttons sit 10 pixels below the visible editor box; for example, Top 40 and Height
        ' 20 place them at 70.
        ConfirmEditButton.Top = FirstEditorBox.Top + FirstEditorBox.Height + 10
        CloseEditButton.Top = ConfirmEditButton.Top
        ' ConfirmEditButton starts disabled each time the panel is shown.
        ConfirmEditButton.Enabled = False
        FirstEditorBox.Focus()
    End Sub
    ''' <summary>
    ''' Only the panel's visibility changes; the editor boxes and CalcMode keep their state until
    ''' ShowEditPanel runs again.
    ''' </summary>
    Private Sub HideEditPanel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditPanel.Visible = False
    End Sub
End Class
