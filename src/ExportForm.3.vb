' Keeps the results grid sized to the form and hides some header borders so neighbouring cells in
' row 0 read as one group. On submit, qualifying grid rows are copied into matching rows of the
' editor's main table, and then the price table is written to XML. The path comes from the main
' form, or from a save dialog when none is set. The form closes afterwards.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Drawing.Drawing2D

Partial Public Class ExportForm
    Inherits Form

    Private Sub OnFormResize(e As Object, [as] As EventArgs) Handles Me.Resize
        ' Leaves a 40-pixel margin; a 900 by 600 form with the grid top at 100 gives an 860 by 460
        ' grid.
        ResultsGrid.Width = Me.Width - 40
        ResultsGrid.Height = Me.Height - ResultsGrid.Top - 40
    End Sub


    Private Sub OnCellPaintingBorders(e As Object, [as] As DataGridViewCellPaintingEventArgs) Handles ResultsGrid.CellPainting
        ' Only row 0 is restyled; for example, 29 (right cleared), 30 (both cleared) and 31 (left
        ' cleared) draw as one band.
        If [as].RowIndex = 0 Then
            If [as].ColumnIndex = 7 Or [as].ColumnIndex = 8 Or [as].ColumnIndex = 10 Or [as].ColumnIndex = 16 Or [as].ColumnIndex = 30 Or [as].ColumnIndex = 33 Or [as].ColumnIndex = 36 Then
                [as].AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
                [as].AdvancedBorderStyle.Left = DataGridViewAdvancedCellBorderStyle.None
            ElseIf [as].ColumnIndex = 18 Or [as].ColumnIndex = 28 Or [as].ColumnIndex = 31 Or [as].ColumnIndex = 37 Then
                [as].AdvancedBorderStyle.Left = DataGridViewAdvancedCellBorderStyle.None
            ElseIf [as].ColumnIndex = 29 Or [as].ColumnIndex = 32 Or [as].ColumnIndex = 35 Then
                [as].AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If
    End Sub


    Private Sub OnExportClick(e As Object, [as] As EventArgs) Handles SubmitButton.Click
        ' Starts at row 2, so the first two grid rows are never written back.
        For x = 2 To ResultsGrid.Rows.Count - 1
            If ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413594229)).Value.ToString = StringDecoder.Decode(-413575833) AndAlso ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413584056)).Value > 0 Then
                For Each a In GridEditorForm.MainTable.Rows
                    ' All three key columns must match, and every matching main-table row is
                    ' updated, not just the first.
                    If ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413593639)).Value = a(StringDecoder.Decode(-413593639)) And ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413583929)).Value = a(StringDecoder.Decode(-413583929)) And ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413583926)).Value = a(StringDecoder.Decode(-413583926)) Then
                        a(StringDecoder.Decode(-413593639)) = ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413593639)).Value
                        ' CDate throws if the picker text cannot be read as a date.
                        a(StringDecoder.Decode(-413593620)) = CDate(DatePicker.Text)
                        a(StringDecoder.Decode(-413583929)) = ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413583929)).Value
                        a(StringDecoder.Decode(-413583926)) = ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413583926)).Value
                        ' This field is filled from a differently named grid column.
                        a(StringDecoder.Decode(-413583890)) = ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413574715)).Value
                        a(StringDecoder.Decode(-413594343)) = ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413594343)).Value
                        ' An empty cell keeps the existing value rather than going through CDbl.
                        If ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413584025)).Value.ToString <> String.Empty Then a(StringDecoder.Decode(-413584025)) = CDbl(ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413584025)).Value)
                        a(StringDecoder.Decode(-413584056)) = ResultsGrid.Rows(x).Cells(StringDecoder.Decode(-413584056)).Value
                    End If
                Next
            End If
        Next
        ' With no stored path and an empty price table, nothing is exported.
        If MainForm2.CurrentFilePath <> String.Empty Then
            ActivationState.ExportToXml(AppContext.Forms.MainForm2.PriceTable, MainForm2.CurrentFilePath)
        ElseIf AppContext.Forms.MainForm2.PriceTable.Rows.Count > 0 Then
            Dim ac As New SaveFileDialog
            ac.InitialDirectory = StringDecoder.Decode(-413575971)
            ac.Filter = StringDecoder.Decode(-413575995)
            If ac.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Storing the path lets later submits save without asking.
                MainForm2.CurrentFilePath = ac.FileName
                ActivationState.ExportToXml(AppContext.Forms.MainForm2.PriceTable, MainForm2.CurrentFilePath)
                AppContext.Forms.MainForm2.FilePathTextBox.Text = MainForm2.CurrentFilePath
            End If
        End If
        Close()
    End Sub

End Class
