' Copies values typed into the form's text boxes into a block of rows in the prz grid, and paints
' that grid's cells by row type. Each copy method starts at the current row and walks down, then
' up, writing one value per row until it reaches a boundary row. A boundary is found by comparing
' the row's "numart" cell with Cap.Text and its type column with "Art" and "Nic".
' PropagateCellValue and PropagateTextToRows may first call ExpandTwoDigitYear, which rewrites
' Cap.Text. The painting handler changes only borders and colours, never cell values.
Imports System.Data.OleDb

Partial Public Class DataEntryForm
    Inherits Form

    ''' <summary>
    ''' Does nothing when the grid has no current cell; otherwise writes NumArt.Text into the same
    ''' column of every row in the block around the current row.
    ''' </summary>
    Public Sub PropagateCellValue()
        If Not prz.CurrentCell Is Nothing Then
            Dim cells As Integer

            Dim numartText As String = NumArt.Text
            Dim l As Integer = prz.CurrentCell.RowIndex

            ' The expansion runs only when the current row already holds a different value. It
            ' runs before Cap.Text is read on the following lines, so both walks compare against
            ' the expanded text.
            If prz.Rows(l).Cells(StringDecoder.Decode(-413574667)).Value <> numartText Then
                ExpandTwoDigitYear()
            End If
            Dim Capitolo As String = Cap.Text
            ' The walk down continues over rows that are not typed "Art" or whose numart equals
            ' Capitolo. It stops at the first "Art" row with another numart. For example, with
            ' Cap.Text "105.2", an "Art" row holding "105.2" is written and the next "Art" row
            ' holding "105.3" ends the loop.
            For cells = l To prz.Rows.Count - 1
                'Se è un nuovo capitolo abbandono il ciclo
                If Not (prz.Rows(cells).Cells("numart").Value = Capitolo Or prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art") Then Exit For
                prz.Rows(cells).Cells(StringDecoder.Decode(-413574667)).Value = numartText

            Next
            'cerco in alto
            For cells = l To 0 Step -1
                ' The walk up also stops at the first "Nic" row without writing it, which the walk
                ' down does not check. The current row is written by both loops.
                If Not ((prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art" Or prz.Rows(cells).Cells("numart").Value = Capitolo) And prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Nic") Then
                    Exit For
                End If
                prz.Rows(cells).Cells(StringDecoder.Decode(-413574667)).Value = numartText
            Next
        End If
    End Sub

    ''' <summary>
    ''' Prefixes Cap.Text with 100 added to its part before the first dot. For example, "5.2" gives
    ''' NPri "5" and aO ".2", and becomes "105.2"; "12" becomes "112". Non-numeric or already large
    ''' prefixes such as "A.1" or "205.1" are left alone.
    ''' </summary>
    Sub ExpandTwoDigitYear()
        Dim Capitolo As String = Cap.Text
        Dim NPri As String = Split(Capitolo, ".")(0)
        Dim aO As String = Strings.Right(Capitolo, Capitolo.Length - NPri.Length)
        Dim cifra As String

        If IsNumeric(NPri) Then
            If CInt(NPri) < 100 Then
                cifra = (CInt(NPri) + 100).ToString + aO
                Cap.Text = cifra
            End If
        End If
        ' The group label is refreshed even when Cap.Text was not changed.
        UpdateGroupLabel()
    End Sub

    ''' <summary>
    ''' Unlike PropagateCellValue, this does not check for a current cell, so it needs one to be set
    ''' before it is called.
    ''' </summary>
    Public Sub ResetLinkedRows()
        Dim cells As Integer

        Dim l As Integer = prz.CurrentCell.RowIndex

        Dim Capitolo As String = Cap.Text
        For cells = l To prz.Rows.Count - 1
            'Se è un nuovo capitolo abbandono il ciclo
            If Not (prz.Rows(cells).Cells("numart").Value = Capitolo Or prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art") Then Exit For
            ' Every row in the block gets the fixed literal, whatever its type.
            prz.Rows(cells).Cells(StringDecoder.Decode(-413574972)).Value = "Totale capitolo"

        Next
        'cerco in alto
        For cells = l To 0 Step -1
            If Not ((prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art" Or prz.Rows(cells).Cells("numart").Value = Capitolo) And prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Nic") Then Exit For
            prz.Rows(cells).Cells(StringDecoder.Decode(-413574972)).Value = "Totale capitolo"

        Next

    End Sub


    ''' <summary>
    ''' Capitolo is read before ExpandTwoDigitYear can change Cap.Text, so the walks below compare
    ''' against the text as it was before the expansion.
    ''' </summary>
    Public Sub PropagateTextToRows()
        Dim cells As Integer
        Dim noteText As String = SuppNote.Text
        Dim l As Integer = prz.CurrentCell.RowIndex
        Dim Capitolo As String = Cap.Text
        If prz.Rows(l).Cells(StringDecoder.Decode(-413574662)).Value <> noteText Then
            ExpandTwoDigitYear()
        End If

        For cells = l To prz.Rows.Count - 1
            'Se è un nuovo capitolo abbandono il ciclo

            If Not (prz.Rows(cells).Cells("numart").Value = Capitolo Or prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art") Then Exit For
            prz.Rows(cells).Cells(StringDecoder.Decode(-413574662)).Value = noteText
        Next
        'cerco in alto
        For cells = l To 0 Step -1
            If Not ((prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art" Or prz.Rows(cells).Cells("numart").Value = Capitolo) And prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Nic") Then Exit For
            prz.Rows(cells).Cells(StringDecoder.Decode(-413574662)).Value = noteText
        Next
    End Sub


    ''' <summary>
    ''' Stores the factor from FattC and the percentage from ModPag in every row of the block, and
    ''' recomputes one amount column on rows whose lowercased type matches the decoded value.
    ''' </summary>
    Public Sub RecalculateRowPercentages()
        Dim cells As Integer
        Dim fattore As Double
        If IsNumeric(FattC.Text) Then
            fattore = CDbl(FattC.Text)
        Else
            fattore = 0
            ' Non-numeric input is replaced in the box as well, so the form shows the 0 that was
            ' applied.
            FattC.Text = 0
        End If

        Dim fattN As Double
        ' A trailing or embedded "%" is removed before the numeric test, so "10%" and "10" both
        ' give 10.
        If IsNumeric(Trim(Replace(ModPag.Text, "%", String.Empty))) = True Then
            fattN = Trim(Replace(ModPag.Text, "%", String.Empty))
        Else
            ' An empty or invalid percentage counts as 100, meaning no reduction. ModPag is
            ' cleared, so the rows below receive an empty text.
            fattN = 100
            ModPag.Text = String.Empty
        End If

        Dim Capitolo As String = String.Empty
        Capitolo = Cap.Text

        Dim l As Integer = prz.CurrentCell.RowIndex
        If prz.Rows(l).Cells(StringDecoder.Decode(-413579106)).Value <> ModPag.Text Then
        End If
        For cells = l To prz.Rows.Count - 1
            'Se è un nuovo capitolo abbandono il ciclo
            If Not (prz.Rows(cells).Cells("numart").Value = Capitolo Or prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art") Then Exit For
            ' The amount is always recomputed from the separate source column, so repeated changes
            ' do not compound. For example, a source of 200 with factor 2 and "10%" gives
            ' 200*2*10/100 = 40, and with an empty percentage it gives 400.
            If LCase(prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then
                'Prendo l'importo originale perchè è stato modificato fattore 1
                prz.Rows(cells).Cells(StringDecoder.Decode(-413575011)).Value = (prz.Rows(cells).Cells(StringDecoder.Decode(-413584037)).Value * fattore * fattN) / 100
            End If
            ' The factor and percentage text are written to every row in the block, including rows
            ' whose amount is not recomputed.
            prz.Rows(cells).Cells(StringDecoder.Decode(-413584025)).Value = fattore


            prz.Rows(cells).Cells(StringDecoder.Decode(-413579106)).Value = ModPag.Text
        Next
        'cerco in alto
        For cells = l To 0 Step -1
            If Not ((prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art" Or prz.Rows(cells).Cells("numart").Value = Capitolo) And prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Nic") Then Exit For
            If LCase(prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then
                prz.Rows(cells).Cells(StringDecoder.Decode(-413575011)).Value = (prz.Rows(cells).Cells(StringDecoder.Decode(-413584037)).Value * fattore * fattN) / 100
            End If
            prz.Rows(cells).Cells(StringDecoder.Decode(-413584025)).Value = fattore
            prz.Rows(cells).Cells(StringDecoder.Decode(-413579106)).Value = ModPag.Text
        Next

    End Sub
    ''' <summary>
    ''' Writes UnimisN.Text into the same column of the block, using the same down-then-up boundary
    ''' walks as the methods above.
    ''' </summary>
    Public Sub ApplyLabelToRows()
        Dim cells As Integer
        Dim newUnimis As String = UnimisN.Text
        Dim Capitolo As String = String.Empty
        Capitolo = Cap.Text
        Dim l As Integer = prz.CurrentCell.RowIndex
        For cells = l To prz.Rows.Count - 1
            If Not (prz.Rows(cells).Cells("numart").Value = Capitolo Or prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art") Then Exit For
            prz.Rows(cells).Cells(StringDecoder.Decode(-413594357)).Value = newUnimis
        Next
        'cerco in alto
        For cells = l To 0 Step -1
            If Not ((prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Art" Or prz.Rows(cells).Cells("numart").Value = Capitolo) And prz.Rows(cells).Cells(StringDecoder.Decode(-413594229)).Value <> "Nic") Then Exit For
            prz.Rows(cells).Cells(StringDecoder.Decode(-413594357)).Value = newUnimis
        Next

    End Sub
    ''' <summary>
    ''' Reads row types and values from prz to choose borders and colours for the cell being
    ''' painted.
    ''' </summary>
    Private Sub HandleCellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DgElencoPrezzi.CellPainting
        ' Row 0 and column 0 keep default painting.
        If e.ColumnIndex >= 1 And e.RowIndex >= 1 Then
            If LCase(prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then
                If LCase(prz.Columns(e.ColumnIndex).Name) = "codart" Then
                    e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                End If
            Else
                If LCase(prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "pbp" Or LCase(prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "ft1" Then
                    e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                End If
                ' Header-type rows get white text on blue. Removing right borders makes their
                ' cells read as one merged band.
                If LCase(prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "nic" Or LCase(prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413561704) Then
                    e.CellStyle.BackColor = Color.FromArgb(86, 126, 182)
                    e.CellStyle.ForeColor = Color.White
                    ' With an empty numart, every column loses its right border. Otherwise the
                    ' numart cell is highlighted red and codart is painted white.
                    If prz.Rows(e.RowIndex).Cells("numart").Value = String.Empty Then
                        e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                    Else
                        If LCase(prz.Columns(e.ColumnIndex).Name) = "numart" Then
                            e.CellStyle.BackColor = Color.Red
                        End If
                        If LCase(prz.Columns(e.ColumnIndex).Name) = "codart" Then
                            e.CellStyle.BackColor = Color.White
                        End If
                    End If


                    ' These amount and quantity columns lose their right border so that they merge
                    ' visually on header rows.
                    If LCase(prz.Columns(e.ColumnIndex).Name) = "imptot" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "fattc" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "prezzo" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "timportoparziale" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "quantita" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413575011) _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413584037) Then
                        e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                    End If

                End If

            End If


            ' This test compares the raw value with "Art", while the other tests lowercase the
            ' value first.
            If prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value = "Art" Then
                If prz.Rows(e.RowIndex).Cells("numart").Value = String.Empty Then
                    e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                End If
                If LCase(prz.Columns(e.ColumnIndex).Name) = "imptot" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "fattc" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "prezzo" _
                    Or LCase(prz.Columns(e.ColumnIndex).Name) = "timportoparziale" Then

                    e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                End If

            End If
            ' On every row that is not "art", the codart text is hidden by drawing it in the
            ' background colour, both normally and when selected.
            If Not LCase(prz.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "art" Then
                If LCase(prz.Columns(e.ColumnIndex).Name) = "codart" Then
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                    e.CellStyle.SelectionForeColor = e.CellStyle.SelectionBackColor
                End If
            End If
        End If

    End Sub
End Class
