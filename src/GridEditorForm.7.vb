' Recomputes grouped amounts in the dgvComputoDett grid. In that grid, a row whose Segno is "="
' heads a group, and the "+" rows between it and the next "=" row feed it quantities and Parziale
' amounts. SumRowsAndUpdateTotal scans outward from a given row to both bounding "=" rows, writes
' the summed quantity and amount into the upper one, then refreshes txbTotaleParziale through
' GetTotalAmount. It reads the Parziale values as they are stored, so per-row amounts must be set
' before it runs. RecalculateFromRow, which is excluded from the build, would copy a row's price
' and percentage into neighbouring rows and recompute their Parziale.
Partial Public NotInheritable Class GridEditorForm
    Inherits Form

    ' RecalculateFromRow repeats GridEditorForm.9 RecalculateRow step for step and has no caller;
    ' the build keeps .9's copy.
#If False Then
    Public Sub RecalculateFromRow(e As Integer)
        Dim sngPrezzo As Double
        Dim sngPercentuale As Double
        Dim sngImporto As String = String.Empty
        Dim strArticolo As String
        Dim blnCopiato As Boolean

        ' sngPrezzo is filled only when the price cell is non-empty and the CallByName check on
        ' its value returns False; otherwise it stays 0.
        If Me.dgvComputoDett.Rows(e).Cells(clmPrezzo.Index).Value <> String.Empty Then
            If Not CallByName(Me.dgvComputoDett.Rows(e).Cells(clmPrezzo.Index).Value, StringDecoder.Decode(-413579128), CallType.Method, StringDecoder.Decode(-413579079)) Then
                sngPrezzo = CType(Me.dgvComputoDett.Rows(e).Cells(clmPrezzo.Index).Value, Double)
            End If
        End If

        ' A percentage is kept both as a number and as text; the text is later written into the
        ' Percentuale cell of every visited row, and an empty percentage clears those cells.
        If Me.dgvComputoDett.Rows(e).Cells(clmPercentuale.Index).Value <> String.Empty Then
            sngPercentuale = CType(Me.dgvComputoDett.Rows(e).Cells(clmPercentuale.Index).Value, Double)
            sngImporto = sngPercentuale.ToString
        Else
            sngPercentuale = 0
            sngImporto = String.Empty
        End If

        strArticolo = String.Empty

        strArticolo = CType(Me.dgvComputoDett.Rows(e).Cells(clmArticolo.Index).Value, String)

        Dim intRiga As Integer = e
        blnCopiato = False

        For i = intRiga + 1 To Me.dgvComputoDett.Rows.Count - 1

            ' The pass exits only at an "=" row whose article differs from the starting row's
            ' article; all other rows, including "=" rows of the same article, are visited.
            If Not (Me.dgvComputoDett.Rows(i).Cells(clmArticolo.Index).Value = strArticolo Or Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value <> "=") Then
                Exit For
            End If

            ' The first visited row only sets blnCopiato, so any "=" row after it ends the forward
            ' pass.
            If Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value = "=" And blnCopiato = False Then

                blnCopiato = True

            Else
                blnCopiato = True
                If Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value = "=" Then
                    Exit For
                End If
            End If

            If Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value = String.Empty Then
                Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value = "1"
            End If

            ' For "+" rows, Parziale is quantity times price, or quantity times percentage / 100
            ' when the row has a percentage. For example, quantity 3 with percentage 10 gives 0.3.
            ' An empty quantity has already been set to "1".
            If UCase(Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value) = "+" Then
                If Me.dgvComputoDett.Rows(i).Cells(clmPercentuale.Index).Value = String.Empty Then
                    Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value = Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value * sngPrezzo
                Else
                    Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value = Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value * sngPercentuale / 100
                End If
            End If

            If Me.dgvComputoDett.Rows(i).Cells(clmArticolo.Index).Value = strArticolo Then
                Me.dgvComputoDett.Rows(i).Cells(clmPrezzo.Index).Value = FormatCurrency(sngPrezzo, 2)
            End If

            Me.dgvComputoDett.Rows(i).Cells(clmPercentuale.Index).Value = sngImporto
        Next

        blnCopiato = False

        For i = intRiga To 0 Step -1
            ' The backward pass starts at the row itself and stops at an "=" row of another
            ' article, when the starting row is "=", or once an "=" row has been passed.
            If Not (Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value <> "=" Or Me.dgvComputoDett.Rows(i).Cells(clmArticolo.Index).Value = strArticolo) OrElse Not (Me.dgvComputoDett.Rows(intRiga).Cells(clmSegno.Index).Value <> "=" And blnCopiato = False) Then
                Exit For
            End If

            If UCase(Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value) = "+" Then
                If Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value = String.Empty Then
                    Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value = "1"
                End If
                If Me.dgvComputoDett.Rows(i).Cells(clmPercentuale.Index).Value = String.Empty Then
                    Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value = Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value * sngPrezzo
                Else
                    Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value = Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value * sngPercentuale / 100
                End If
            End If

            If Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value = "=" Then
                blnCopiato = True
            End If

            If Me.dgvComputoDett.Rows(i).Cells(clmArticolo.Index).Value = strArticolo Then
                Me.dgvComputoDett.Rows(i).Cells(clmPrezzo.Index).Value = FormatCurrency(sngPrezzo, 2)
            End If

            Me.dgvComputoDett.Rows(i).Cells(clmPercentuale.Index).Value = sngImporto
        Next

    End Sub
#End If

    Public Sub SumRowsAndUpdateTotal(e As Integer)

        Dim sngQta As Double = 0
        Dim sngTot As Double = 0
        Dim intRiga As Integer
        Dim i As Integer

        ' The forward half runs from e itself up to, but not including, the next "=" row, so if
        ' row e is "=" it adds nothing.
        For i = e To Me.dgvComputoDett.Rows.Count - 1

            If Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value = "=" Then Exit For

            If UCase(Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value) = "+" Then
                ' Quantities count only for "+" rows without a percentage, while their Parziale is
                ' still summed.
                If Me.dgvComputoDett.Rows(i).Cells(clmPercentuale.Index).Value = String.Empty AndAlso Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value <> String.Empty Then
                    sngQta = sngQta + Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value
                End If
                ' Parziale serves as a Boolean condition here, so only non-zero amounts are added.
                If Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value Then
                    sngTot = sngTot + Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value
                End If
            End If
        Next

        ' The backward half runs to the nearest "=" row above e, which becomes intRiga and
        ' receives the totals. If no such row exists, intRiga stays 0.
        For i = e - 1 To 0 Step -1

            If UCase(Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value) = "=" Then
                intRiga = i
                Exit For
            End If

            If UCase(Me.dgvComputoDett.Rows(i).Cells(clmSegno.Index).Value) = "+" Then
                If Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value <> String.Empty AndAlso Me.dgvComputoDett.Rows(i).Cells(clmPercentuale.Index).Value = String.Empty Then
                    sngQta = sngQta + Me.dgvComputoDett.Rows(i).Cells(clmQuantita.Index).Value
                End If
                If Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value Then
                    sngTot = sngTot + Me.dgvComputoDett.Rows(i).Cells(clmParziale.Index).Value
                End If
            End If
        Next

        ' Example: rows 0 "=", 1 "+" (qty 2, Parziale 20), 2 "+" (percentage 10, Parziale 0.3), 3
        ' "=". Calling with e=2 gives sngQta 2 and sngTot 20.3, both written to row 0.
        If sngQta > 0 Then
            ' A header row with its own percentage gets an empty quantity. With sngQta at 0 the
            ' quantity cell is left as it is, but Parziale is always overwritten.
            If Me.dgvComputoDett.Rows(intRiga).Cells(clmPercentuale.Index).Value <> String.Empty Then
                Me.dgvComputoDett.Rows(intRiga).Cells(clmQuantita.Index).Value = String.Empty
            Else
                Me.dgvComputoDett.Rows(intRiga).Cells(clmQuantita.Index).Value = FormatNumber(sngQta.ToString, -1)
            End If
        End If
        Me.dgvComputoDett.Rows(intRiga).Cells(clmParziale.Index).Value = sngTot
        ' This runs after the header's Parziale is written and formats GetTotalAmount with a
        ' decoded format string.
        Me.txbTotaleParziale.Text = GetTotalAmount().ToString(StringDecoder.Decode(-413574806))

    End Sub

End Class
