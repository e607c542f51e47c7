''' <summary>
''' Builds an entry grid from the price list grid and from GridEditorForm.ChangeTable, then lets the
''' user mark rows and pick a date before handing off to the allocation window. The constructor
''' prepares the grid, Load fills it, and the rest are event handlers. Each copied row is either a
''' parent row, which carries its own link key, or a child row, which takes the key of the nearest
''' parent above it. For parent rows, Load sums matching amounts from GridEditorForm.MainTable and
''' derives computed and difference values. The save button checks the chosen date against the
''' statement numbers already in MainTable. It sets a flag that FormClosing reads, so the exit
''' confirmation is skipped when the form closes after a successful save.
''' </summary>
Public NotInheritable Class EntryForm


    ''' <summary>
    ''' Construction order matters: designer controls must exist before AddDataColumns runs, and
    ''' Load later addresses EntryGrid cells by column name, so every column it touches must be in
    ''' place by the time the form loads.
    ''' </summary>
    Public Sub New()



        InitializeComponent()
        ' Runs after InitializeComponent so it works on the designer-created EntryGrid rather than
        ' on a control that does not exist yet.
        AddDataColumns()
    End Sub

    Public ActiveRow As Integer
    Dim sPrima, sDopo As String
    Dim bTextWraped As Boolean = True
    ''' <summary>
    ''' Text of the wrapped column, captured by EntryGrid_CellEnter when the user enters that column
    ''' on a parent row.
    ''' </summary>
    Private sTesto As String
    ''' <summary>
    ''' One toggle shared by every row. Double-clicking row 3 and then row 5 wraps row 3 and then
    ''' unwraps row 5, because the flag does not track which row it last changed.
    ''' </summary>
    Private bTextWraped1 As Boolean = False
    ''' <summary>
    ''' Set by the save button just before Me.Close, so EntryForm_FormClosing sees True and skips
    ''' its OK/Cancel prompt; while it is False, every close attempt asks first.
    ''' </summary>
    Private bTextWraped2 As Boolean = False
    ''' <summary>
    ''' Kept as a field, not a local, so a parent row whose source cell is neither numeric nor
    ''' splittable reuses the value left by an earlier parent row.
    ''' </summary>
    Private dDopo As Double

#Region "Carica e Chiudi"

    ''' <summary>
    ''' Fills EntryGrid in one pass. It sets the statement number and date controls, adds a hidden
    ''' template row 0, copies price list rows and then ChangeTable rows, computes amounts,
    ''' pre-marks rows already saved under the current number, and hides rows by a marker.
    ''' Everything runs inside one Try, so any exception stops the build where it is and goes to the
    ''' Catch below.
    ''' </summary>
    Private Sub EntryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The price list stays disabled while this form is open. Only the OK path of
            ' EntryForm_FormClosing sets it back to True; the save path closes this form without
            ' re-enabling it here.
            AppContext.Forms.PriceListForm.Enabled = 0
            CountBox.BackColor = Color.White
            Dim riga As Integer
            Dim codice As Integer
            Dim importo As Integer
            Dim dPrima As Double

            ' Picks the statement number shown in CountBox from the last MainTable row: 1 when the
            ' table is empty, otherwise the last number plus one, or the same number when
            ' ErrorCount is 1.
            Dim varConto As Integer = GridEditorForm.MainTable.Rows.Count
            If varConto = 0 Then
                codice = 1
                DateLabel.Text = StringDecoder.Decode(-413657588)
                DatePicker.Enabled = False
            Else
                ' ErrorCount = 1 reuses the last row's number and its date and unlocks the picker.
                ' Example: the last row has number 7. With ErrorCount 1, CountBox shows 7 and the
                ' picker holds that row's date; with any other value it shows 8 and the picker
                ' stays locked until DateLabel is clicked.
                If GridEditorForm.ErrorCount = 1 Then
                    codice = GridEditorForm.MainTable.Rows(varConto - 1).Item(StringDecoder.Decode(-413593639))
                    DatePicker.Text = GridEditorForm.MainTable.Rows(varConto - 1).Item(StringDecoder.Decode(-413593620))
                    DatePicker.Enabled = True
                Else : codice = GridEditorForm.MainTable.Rows(varConto - 1).Item(StringDecoder.Decode(-413593639)) + 1
                    DateLabel.Text = StringDecoder.Decode(-413657588)
                    DatePicker.Enabled = False
                End If
            End If
            ' CountBox.Text is compared later with MainTable numbers, both when pre-marking rows
            ' and in the save checks, so it must hold the number chosen above.
            CountBox.Text = codice

            EntryGrid.Left = 10
            EntryGrid.Enabled = 1
            EntryGrid.AllowUserToAddRows = False
            ' Row 0 is filled with fixed values, made read-only and hidden. Data rows therefore
            ' start at index 1, which is why riga1 starts at 1 and why EntryGrid_RowsAdded ignores
            ' index 0 and can always read the row above a new row.
            EntryGrid.Rows.Add(1)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574604)).Value = StringDecoder.Decode(-413575750)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574715)).Value = String.Empty
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413594119)).Value = StringDecoder.Decode(-413575713)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413594132)).Value = StringDecoder.Decode(-413575742)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574906)).Value = StringDecoder.Decode(-413575682)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413593750)).Value = StringDecoder.Decode(-413575916)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413584124)).Value = StringDecoder.Decode(-413575930)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413584091)).Value = StringDecoder.Decode(-413575925)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574613)).Value = StringDecoder.Decode(-413574613)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574565)).Value = StringDecoder.Decode(-413574565)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574583)).Value = StringDecoder.Decode(-413574583)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413574530)).Value = StringDecoder.Decode(-413574530)
            EntryGrid.Rows(0).Cells(StringDecoder.Decode(-413657331)).Value = StringDecoder.Decode(-413657506)
            ' Row 0 is locked and hidden before any data row is added, so the user never sees or
            ' edits it, but it still exists as the row above index 1.
            EntryGrid.Rows(0).ReadOnly = True
            EntryGrid.Rows(0).DefaultCellStyle.BackColor = Color.Beige
            EntryGrid.Rows(0).Visible = False

            ' riga1 is the index of the next data row. It goes up only when a row is actually
            ' added, so it stays in step with EntryGrid.Rows across both source loops.
            Dim riga1 As Integer = 1
            Dim loop1, loop2 As Integer
            Dim righe As Integer = AppContext.Forms.PriceListForm.PriceGrid.Rows.Count - 1
            Dim conta As Integer = 0
            ' Counts parent rows first so the wait form can show progress as "current of total".
            ' Only parent rows advance the counter below.
            For loop1 = 0 To AppContext.Forms.PriceListForm.PriceGrid.RowCount() - 1
                If AppContext.Forms.PriceListForm.PriceGrid.Rows(loop1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                    conta = conta + 1
                End If
            Next
            Dim c1 As Integer = 0
            ' The label is refreshed explicitly because this loop runs on the UI thread without
            ' yielding, so the wait form would not repaint on its own.
            AppContext.Forms.WaitForm.StatusLabel.Text = StringDecoder.Decode(-413657475) & c1.ToString & StringDecoder.Decode(-413542606) & conta.ToString
            AppContext.Forms.WaitForm.Show()
            AppContext.Forms.WaitForm.StatusLabel.Refresh()
            ' Rows whose marker equals any of the four values tested below are skipped and get no
            ' EntryGrid row. Every other row gets one, and it is a parent or child only if its
            ' marker matches one of the two values checked after the Add.
            For Each row In AppContext.Forms.PriceListForm.PriceGrid.Rows
                If row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413575750) Then
                    If row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413575853) Then
                        If row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413575869) Then
                            If row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413560918) Then
                                ' EntryGrid_RowsAdded fires during this call, before the cells
                                ' below are written. That is why this loop sets the read-only
                                ' flags again itself once the row is filled.
                                EntryGrid.Rows.Add(AppContext.Forms.PriceListForm.PriceGrid.Rows)
                                ' A parent row's link key comes from the source row's own key
                                ' column, and its sub-key is left empty. riga remembers the key so
                                ' the child rows that follow can inherit it.
                                If row.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583929)).Value = row.Cells(StringDecoder.Decode(-413575812)).Value
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583926)).Value = String.Empty
                                    riga = CInt(row.Cells(StringDecoder.Decode(-413575812)).Value)
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                                ElseIf row.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                                    ' A child row takes the key of the most recent parent (riga)
                                    ' as its link key and puts its own source key in the sub-key
                                    ' column. A child that appears before any parent gets riga's
                                    ' default of 0.
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583929)).Value = riga
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583926)).Value = row.Cells(StringDecoder.Decode(-413575812)).Value
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833)
                                End If
                                ' These columns are copied one-for-one by name from the price list
                                ' row. The tooltip of one column repeats the text of another, so
                                ' long text can be read on hover.
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574715)).Value = row.Cells(StringDecoder.Decode(-413574715)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594119)).Value = row.Cells(StringDecoder.Decode(-413594119)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413575916)).Value = row.Cells(StringDecoder.Decode(-413575916)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = row.Cells(StringDecoder.Decode(-413575916)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413575830)).Value = row.Cells(StringDecoder.Decode(-413575830)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576037)).Value = row.Cells(StringDecoder.Decode(-413576037)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594161)).Value = row.Cells(StringDecoder.Decode(-413594161)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594357)).Value = row.Cells(StringDecoder.Decode(-413594357)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584124)).Value = row.Cells(StringDecoder.Decode(-413584124)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584091)).Value = row.Cells(StringDecoder.Decode(-413584091)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574613)).Value = row.Cells(StringDecoder.Decode(-413574613)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574565)).Value = row.Cells(StringDecoder.Decode(-413574565)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574583)).Value = row.Cells(StringDecoder.Decode(-413574583)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = row.Cells(StringDecoder.Decode(-413574530)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576055)).Value = row.Cells(StringDecoder.Decode(-413576055)).Value
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413658732)).Value = row.Cells(StringDecoder.Decode(-413658732)).Value
                                ' Only parent rows get a multiplier (dDopo) and a percentage
                                ' (dPrima). Child rows keep the values left by the previous
                                ' parent, but their sum stays 0, so their computed value comes out
                                ' as 0.
                                If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                                    c1 = c1 + 1
                                    AppContext.Forms.WaitForm.StatusLabel.Text = StringDecoder.Decode(-413657475) & c1.ToString & StringDecoder.Decode(-413542606) & conta.ToString
                                    AppContext.Forms.WaitForm.StatusLabel.Refresh()
                                    ' A numeric cell is rounded to two decimals, so 3.456 gives
                                    ' 3.46. A non-numeric cell is used only if it is non-empty and
                                    ' is neither of the two excluded values; then the text before
                                    ' the first separator is converted to Double. Otherwise dDopo
                                    ' keeps its earlier value.
                                    If IsNumeric(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value) Then
                                        dDopo = Math.Round(CDbl(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                                    ElseIf EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing And EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197) And EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value <> String.Empty And EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079) Then
                                        dDopo = Split(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value, StringDecoder.Decode(-413579079))(0)
                                    End If

                                    ' A non-numeric percentage cell becomes 100, and 100 is the
                                    ' value that switches the formula below to the multiplier
                                    ' branch.
                                    If IsNumeric(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                        dPrima = EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413579106)).Value
                                    Else
                                        dPrima = 100

                                    End If

                                End If
                                ' Sums the amount column of every MainTable row whose link key
                                ' equals this parent's key. A value that CInt cannot convert is
                                ' skipped silently, so a bad cell lowers the total without
                                ' stopping the load.
                                If GridEditorForm.MainTable.Rows.Count <> 0 Then
                                    For Each row1 In GridEditorForm.MainTable.Rows
                                        If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                                            If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583929)).Value = row1(StringDecoder.Decode(-413583929)) Then
                                                Try
                                                    importo = CInt(row1(StringDecoder.Decode(-413584056))) + importo
                                                Catch
                                                End Try
                                            End If
                                        End If
                                    Next
                                    ' An empty value in this column is replaced by 1 before the
                                    ' grid is shown. This runs only when MainTable has rows.
                                    If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576055)).Value.ToString = String.Empty Then EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576055)).Value = 1
                                    ' With dPrima 100 the result is sum × multiplier; otherwise it
                                    ' is sum × percentage / 100. Example: sum 4 with multiplier
                                    ' 2.5 gives 10; sum 4 with percentage 50 gives 4 × 50 / 100 =
                                    ' 2. The result is written only when MainTable is not empty.
                                    If dPrima = 100 Then
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value = importo * dDopo
                                    Else
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value = (importo * dPrima) / 100
                                    End If
                                End If
                                ' The difference is the row's base value minus the computed value.
                                ' If the subtraction throws, for example because the base cell
                                ' holds an empty string, the base is set to 0 and the subtraction
                                ' is tried again.
                                Try
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657261)).Value = EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value - EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value
                                Catch
                                    If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = String.Empty Then EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = 0
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657261)).Value = EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value - EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value
                                End Try
                                ' These cells are locked on every added row, parent or child,
                                ' because the RowsAdded handler ran before the marker was set and
                                ' could not pick the right branch.
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584124)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584091)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584075)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584037)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413575011)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584043)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583877)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574715)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594343)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).ReadOnly = True
                                EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657261)).ReadOnly = True
                                ' riga1 goes up only inside the innermost If, so skipped source
                                ' rows leave no gap in EntryGrid indices.
                                riga1 = riga1 + 1
                            End If
                        End If
                    End If
                    ' The sum is reset after every row that passes the first marker test, so one
                    ' parent's total never spills into the next.
                    importo = 0
                End If
            Next
            ' ChangeTable rows are appended after the price list rows with the same rules,
            ' continuing from the same riga1 and riga. A child row at the start of ChangeTable
            ' therefore links to the last parent seen in the price list.
            If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                Dim dtrows1 As Integer = 0
                For varconta1 = 0 To GridEditorForm.ChangeTable.Rows.Count - 1
                    If GridEditorForm.ChangeTable.Rows(varconta1).Item(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then
                        dtrows1 = dtrows1 + 1
                    End If
                Next
                Dim c2 As Integer = 0
                ' The count is of ChangeTable parent rows only, and the progress label uses
                ' different leading text from the first loop.
                AppContext.Forms.WaitForm.StatusLabel.Text = StringDecoder.Decode(-413658746) & c2.ToString & StringDecoder.Decode(-413542606) & dtrows1.ToString
                AppContext.Forms.WaitForm.StatusLabel.Refresh()
                For Each sRow As DataRow In GridEditorForm.ChangeTable.Rows
                    If sRow(StringDecoder.Decode(-413594229)) <> StringDecoder.Decode(-413575750) Then
                        If sRow(StringDecoder.Decode(-413594229)) <> StringDecoder.Decode(-413575853) Then
                            If sRow(StringDecoder.Decode(-413594229)) <> StringDecoder.Decode(-413575869) Then
                                If sRow(StringDecoder.Decode(-413594229)) <> StringDecoder.Decode(-413560918) Then
                                    EntryGrid.Rows.Add(AppContext.Forms.PriceListForm.PriceGrid.Rows)
                                    If sRow(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then
                                        c2 = c2 + 1
                                        AppContext.Forms.WaitForm.StatusLabel.Text = StringDecoder.Decode(-413658694) & c2.ToString & StringDecoder.Decode(-413542606) & dtrows1.ToString
                                        AppContext.Forms.WaitForm.StatusLabel.Refresh()
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583929)).Value = sRow(StringDecoder.Decode(-413575812))
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583926)).Value = String.Empty
                                        ' riga takes the raw DataRow value here, with no CInt, so
                                        ' the value is converted when it is assigned to the
                                        ' Integer.
                                        riga = sRow(StringDecoder.Decode(-413575812))
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)

                                    ElseIf sRow(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413575833) Then
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583929)).Value = riga
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583926)).Value = sRow(StringDecoder.Decode(-413575812))
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833)
                                    End If
                                    ' Unlike the price list loop, this column is filled from the
                                    ' source key column rather than from the column of the same
                                    ' name.
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574715)).Value = sRow(StringDecoder.Decode(-413575812))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594119)).Value = sRow(StringDecoder.Decode(-413594119))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413575916)).Value = sRow(StringDecoder.Decode(-413575916))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = sRow(StringDecoder.Decode(-413575916))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413575830)).Value = sRow(StringDecoder.Decode(-413575830))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576037)).Value = sRow(StringDecoder.Decode(-413576037))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594161)).Value = sRow(StringDecoder.Decode(-413594161))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594357)).Value = sRow(StringDecoder.Decode(-413594357))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584124)).Value = sRow(StringDecoder.Decode(-413584124))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584091)).Value = sRow(StringDecoder.Decode(-413584091))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574613)).Value = sRow(StringDecoder.Decode(-413574613))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574565)).Value = sRow(StringDecoder.Decode(-413574565))
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574583)).Value = sRow(StringDecoder.Decode(-413574583))

                                    ' A non-empty base value is converted to Double on copy, so
                                    ' the subtraction below works on numbers. An empty one stays
                                    ' an empty string and goes to the Catch path.
                                    If sRow(StringDecoder.Decode(-413574530)) <> String.Empty Then
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = CDbl(sRow(StringDecoder.Decode(-413574530)))
                                    Else : EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = String.Empty
                                    End If
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576055)).Value = sRow(StringDecoder.Decode(-413576055))
                                    If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                                        If IsNumeric(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value) Then
                                            dDopo = Math.Round(CDbl(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                                        ElseIf EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing And EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197) And EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value <> String.Empty And EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079) Then
                                            dDopo = Split(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584025)).Value, StringDecoder.Decode(-413579079))(0)
                                        End If

                                        If IsNumeric(EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                            dPrima = EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413579106)).Value
                                        Else
                                            dPrima = 100

                                        End If

                                    End If
                                    If GridEditorForm.MainTable.Rows.Count <> 0 Then
                                        For Each row1 In GridEditorForm.MainTable.Rows
                                            If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                                                If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583929)).Value = row1(StringDecoder.Decode(-413583929)) Then
                                                    Try
                                                        importo = CInt(row1(StringDecoder.Decode(-413584056))) + importo
                                                    Catch
                                                    End Try

                                                End If
                                            End If
                                        Next
                                        If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576055)).Value.ToString = String.Empty Then EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413576055)).Value = 1
                                        ' Extra to this loop: a cell holding that specific value
                                        ' is cleared to an empty string before the result is
                                        ' computed.
                                        If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574583)).Value = StringDecoder.Decode(-413571326) Then EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574583)).Value = String.Empty
                                        If dPrima = 100 Then
                                            EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value = importo * dDopo
                                        Else
                                            EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value = (importo * dPrima) / 100
                                        End If


                                    End If
                                    Try
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657261)).Value = EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value - EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value
                                    Catch
                                        ' Fallback as in the first loop, except the empty base is
                                        ' replaced by a different fixed value before the
                                        ' subtraction is retried.
                                        If EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = String.Empty Then EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value = StringDecoder.Decode(-413571326)
                                        EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657261)).Value = EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574530)).Value - EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).Value
                                    End Try
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584124)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584091)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584075)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584037)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413575011)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413584043)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413583877)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413574715)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413594343)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657331)).ReadOnly = True
                                    EntryGrid.Rows(riga1).Cells(StringDecoder.Decode(-413657261)).ReadOnly = True
                                    riga1 = riga1 + 1
                                End If
                            End If
                        End If
                        importo = 0
                    End If
                Next

            End If


            ' Pre-marks parent rows already saved under the current statement number. A MainTable
            ' row counts when its number equals CountBox.Text and its link key equals the grid
            ' row's key. Each match locks the select-all box and sets two late-bound properties on
            ' the row's mark cell.
            For Each row4 In EntryGrid.Rows
                If row4.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                    For Each dgr In GridEditorForm.MainTable.Rows
                        If dgr(StringDecoder.Decode(-413593639)) = CountBox.Text Then
                            If dgr(StringDecoder.Decode(-413583929)) = row4.Cells(StringDecoder.Decode(-413583929)).Value Then
                                SelectAllCheck.Enabled = False
                                ' CallByName sets the properties by name at run time. The second
                                ' one is the same property the save button reads to decide whether
                                ' any row is marked, so pre-marked rows are enough to allow
                                ' saving.
                                CallByName(row4.Cells(StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413658664), CallType.Let, True)
                                CallByName(row4.Cells(StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413578911), CallType.Let, True)
                            End If
                        End If
                    Next
                End If
            Next
            ' Sets a late-bound row property to False on every child row, so child rows are
            ' handled differently from parents in this respect.
            For Each row2 In EntryGrid.Rows
                If row2.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                    CallByName(row2, StringDecoder.Decode(-413658679), CallType.Let, False)
                End If
            Next

            ' Hides every row whose value in that column equals the fixed value; Visible = 0 means
            ' False. These rows stay in the grid and are still looped over by the save button.
            For loop1 = 0 To EntryGrid.Rows.Count() - 1
                If EntryGrid.Rows(loop1).Cells(StringDecoder.Decode(-413594475)).Value = StringDecoder.Decode(-413571326) Then
                    EntryGrid.Rows(loop1).Visible = 0
                End If
            Next
            ' The wait form is closed only after every loop has finished; the Catch closes it too,
            ' so it does not stay open after an error.
            AppContext.Forms.WaitForm.Close()
            ' Turning sorting off keeps rows in the order they were built. Each child sits under
            ' its parent, and EntryGrid_RowsAdded takes values from the row above.
            For Each col In EntryGrid.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch
            ' Shows a fixed message, then writes the same text plus the form name both to the
            ' activation log and to the error logger. The grid keeps whatever rows were added
            ' before the failure.
            MessageBox.Show(StringDecoder.Decode(-413658625))
            Dim log As String = StringDecoder.Decode(-413658625) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(log)
            ErrorLogger.LogError(log, True)
            AppContext.Forms.WaitForm.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Keeps a 40-pixel margin, sizes the grid so the save button fits below it, and right-aligns
    ''' the button with the grid. Example: height 600, grid top 80, button height 30 gives grid
    ''' height 600 − 80 − 40 − 30 − 40 = 410 and button top 80 + 410 + 20 = 510.
    ''' </summary>
    Private Sub EntryForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        EntryGrid.Width = Me.Width - 40
        EntryGrid.Height = Me.Height - EntryGrid.Top - 40
        EntryGrid.Height = Me.Height - EntryGrid.Top - 40 - SaveButton.Height - 40

        SaveButton.Top = EntryGrid.Top + EntryGrid.Height + 20
        SaveButton.Left = EntryGrid.Left + EntryGrid.Width - SaveButton.Width

    End Sub

#End Region
#Region "Autorrappo e passaggio dati a callegata mediante DRAG&DROP"

    ''' <summary>
    ''' Toggles word wrap on the double-clicked row's wrapped column. Header clicks (RowIndex −1)
    ''' are ignored. Because bTextWraped1 is shared, the result depends on the previous double-click
    ''' on any row, not on this row's current state.
    ''' </summary>
    Private Sub EntryGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles EntryGrid.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If bTextWraped1 = False Then
            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.True
            bTextWraped1 = True
        Else
            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.False
            bTextWraped1 = False
        End If
    End Sub

    ''' <summary>
    ''' Sets cell locks, colors and defaults on each new row, chosen by the marker present in the
    ''' row when it is added. The hidden row 0 is skipped, so every branch can safely read the row
    ''' above (RowIndex − 1).
    ''' </summary>
    Private Sub EntryGrid_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles EntryGrid.RowsAdded
        If e.RowIndex > 0 Then
            ' The cell value is lower-cased but the decoded marker is not, so a branch matches
            ' only when the decoded marker itself is lower case.
            If LCase(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584124)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584091)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584075)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584037)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584043)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.True
                ' Parent rows get a new check-box cell, starting unchecked, in place of the
                ' column's default cell. This cell is created at run time here, not by the
                ' designer.
                Dim newBtn1 As New DataGridViewCheckBoxCell
                EntryGrid.Rows.Item(e.RowIndex).Cells(StringDecoder.Decode(-413574906)) = newBtn1
                EntryGrid.Rows.Item(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = False

            ElseIf LCase(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594357)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584025)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584037)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584124)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584091)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584075)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584043)).ReadOnly = True
                ' Child rows convert this cell to Double in place. CDbl throws on text it cannot
                ' parse, and an empty cell converts to 0.
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).Value = CDbl(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).Value)
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.BackColor = Color.Beige
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Value = String.Empty
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).ReadOnly = True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.BackColor = Control.DefaultBackColor
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.True
                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574906)).Value = String.Empty
            Else
                ' Load never adds rows with this marker, so this branch handles rows added by
                ' other code. It copies most columns from the row directly above, clears two of
                ' them and locks the rest.
                If LCase(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575853) Then
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574667)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574667)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574662)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574662)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413579106)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413579106)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574830)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574830)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584025)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413584025)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413561748)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413561748)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574972)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574972)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594464)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594464)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594418)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594418)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594396)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594396)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594601)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594601)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594132)).Value = String.Empty
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594615)).Value = String.Empty
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594588)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594588)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594553)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594553)).Value
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574906)).Value = String.Empty

                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.BackColor = Color.Beige
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' The label text is written only when the new row is the last one and
                    ' MainForm2.IsFileOpened is False; otherwise the cell is cleared. Both
                    ' conditions are evaluated because the operator is And, not AndAlso.
                    If e.RowIndex = EntryGrid.Rows.Count - 1 And MainForm2.IsFileOpened = False Then
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Value = StringDecoder.Decode(-413567241)
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574715)).Value = StringDecoder.Decode(-413561210)
                    Else
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Value = String.Empty
                    End If

                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.BackColor = Color.Beige
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' The wrapped column gets a fixed text and the same beige, centered, read-only
                    ' style as the cell above it.
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Value = StringDecoder.Decode(-413568847)

                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584124)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584091)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584075)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584043)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584037)).ReadOnly = True
                    EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).ReadOnly = True
                    ' A row of this kind added directly under a parent row gets a fixed value in
                    ' that column.
                    If LCase(EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574715)).Value = StringDecoder.Decode(-413561210)
                    End If
                Else
                    ' Rows with this marker get a locked beige cell holding the same fixed text as
                    ' above, plus locks on the numeric columns, but copy nothing from the row
                    ' above.
                    If LCase(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413561704) Then
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.BackColor = Color.Beige
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Value = StringDecoder.Decode(-413567241)

                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584124)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584091)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584075)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584037)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584043)).ReadOnly = True
                        EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574906)).Value = String.Empty

                    Else
                        ' Same copy-from-above rules as the branch before, but in aquamarine, and
                        ' with the locked numeric cells colored too so the row stands out.
                        If LCase(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575869) Then
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574667)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574667)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574662)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574662)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413579106)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413579106)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574830)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574830)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584025)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413584025)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413561748)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413561748)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574972)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413574972)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594464)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594464)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594418)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594418)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594396)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594396)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594601)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594601)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594132)).Value = String.Empty
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594615)).Value = String.Empty
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594588)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594588)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594553)).Value = EntryGrid.Rows.Item(e.RowIndex - 1).Cells.Item(StringDecoder.Decode(-413594553)).Value
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574906)).Value = String.Empty
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            If e.RowIndex = EntryGrid.Rows.Count - 1 And MainForm2.IsFileOpened = False Then
                                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Value = StringDecoder.Decode(-413567241)
                            Else
                                EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413583877)).Value = String.Empty
                            End If
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584124)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584124)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584091)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584091)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584075)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584075)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584043)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584043)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584037)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413584037)).Style.BackColor = Color.Aquamarine
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).ReadOnly = True
                            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413575011)).Style.BackColor = Color.Aquamarine
                        End If
                    End If
                End If
            End If
            ' Runs for every row past index 0, whatever its marker. It copies the wrapped column's
            ' back color to two other cells and uses a hidden column's value as a tooltip, so the
            ' tooltip shows that column's text.
            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594132)).Style.BackColor = EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.BackColor
            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594132)).ToolTipText = EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594615)).Value
            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594132)).ReadOnly = True
            EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413574906)).Style.BackColor = EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Style.BackColor
        End If
    End Sub

    ''' <summary>
    ''' The dropped string goes into the current cell, not the cell under the pointer. Whatever was
    ''' selected before the drag receives the text.
    ''' </summary>
    Private Sub EntryGrid_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles EntryGrid.DragDrop
        Dim text1 As String = CStr(e.Data.GetData(GetType(System.String)))
        EntryGrid.CurrentCell.Value = text1
    End Sub

    ''' <summary>
    ''' Only plain-text drops are accepted, as Copy. Anything else shows the no-drop cursor, so
    ''' DragDrop never sees non-string data.
    ''' </summary>
    Private Sub EntryGrid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles EntryGrid.DragEnter
        If e.Data.GetDataPresent(GetType(System.String)) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    Private Sub EntryGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles EntryGrid.CellEnter
        ' The column name is lower-cased before comparing, so the match does not depend on the
        ' case of the name in the designer. The result is a Boolean boxed in an Object and is used
        ' with And below.
        Dim col1 As Object = ((LCase(EntryGrid.Columns(e.ColumnIndex).Name)) = StringDecoder.Decode(-413594343))
        ' Captures text only for parent rows in the wrapped column; other cells leave sTesto
        ' unchanged.
        If col1 And LCase(EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
            sTesto = EntryGrid.Rows.Item(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Value
        End If
    End Sub


#End Region
#Region "Eventi e Funzioni"

    ''' <summary>
    ''' Checks the date and statement number, then opens the allocation window if at least one row
    ''' is marked. Every check runs and shows its own message, and a single failure stops the save.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim daSalvare = New Dictionary(Of String, Integer)()
        Dim eseguire As Boolean = True
        ' The picker is unlocked only by the ErrorCount = 1 case in Load or by clicking DateLabel,
        ' so a new statement cannot be saved until the user has explicitly picked a date.
        If Not DatePicker.Enabled Then
            MsgBox(StringDecoder.Decode(-413658832))
            eseguire = False
        End If
        ' Builds a map from date to statement number out of MainTable. An entry is written only
        ' when the number differs from the previous row's. deleteGroup starts at 0, so the first
        ' row is written unless its number is 0. A date met again keeps the later number.
        Dim deleteGroup As Integer
        If GridEditorForm.MainTable.Rows.Count > 0 Then
            For Each dgr In GridEditorForm.MainTable.Rows
                If dgr(StringDecoder.Decode(-413593639)) <> deleteGroup Then
                    daSalvare(dgr(StringDecoder.Decode(-413593620)).ToString) = CInt(dgr(StringDecoder.Decode(-413593639)))
                    deleteGroup = CInt(dgr(StringDecoder.Decode(-413593639)))
                End If
            Next
            ' Keys are MainTable dates turned into text, so the lookup matches only when that text
            ' equals DatePicker.Value.Date.ToString in the current culture. A date already tied to
            ' a different number is refused, and the message shows that number.
            If daSalvare.ContainsKey(CStr(DatePicker.Value.Date.ToString)) Then
                If daSalvare.Item(CStr(DatePicker.Value.Date.ToString)) <> CountBox.Text Then
                    MsgBox(StringDecoder.Decode(-413540999) & daSalvare.Item(CStr(DatePicker.Value.Date.ToString)), , StringDecoder.Decode(-413574431))
                    eseguire = False
                End If
            End If
            ' A date later than the chosen one that belongs to a different number blocks the save.
            ' Example: {day 1 → 3, day 5 → 4}, CountBox 5, chosen day 3: day 5 is later and maps
            ' to 4, not 5, so the save is refused.
            For Each keyDate In daSalvare.Keys
                If daSalvare.Item(keyDate) <> CountBox.Text Then
                    If CDate(keyDate) > DatePicker.Value.Date Then
                        MsgBox(StringDecoder.Decode(-413541237), , StringDecoder.Decode(-413574431))
                        eseguire = False
                    End If
                End If
            Next
        End If
        If eseguire Then
            Dim trovato As Boolean = False
            ' Reads, by name at run time, the mark property of each row's mark cell and stops at
            ' the first True. Hidden rows are included, so a hidden marked row also allows the
            ' save.
            For Each row In EntryGrid.Rows
                If CallByName(CallByName(row, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413578911), CallType.Get) = True Then
                    trovato = True
                    Exit For
                End If
            Next
            If trovato = True Then
                Dim f As New System.Windows.Forms.Form
                Dim form2 As AllocationForm = AppContext.Forms.AllocationWindow
                ' The allocation window is shown as an MDI child of the main window before this
                ' form closes, so the user moves straight on to it.
                form2.MdiParent = AppContext.Forms.MainWindow
                form2.Show()
                ' Must be set before Me.Close so EntryForm_FormClosing skips the confirmation.
                bTextWraped2 = True
                Me.Close()
            Else
                MessageBox.Show(StringDecoder.Decode(-413658779))
            End If
        End If
    End Sub

    ''' <summary>
    ''' A close that is not part of a save asks for confirmation. OK restores the price list and the
    ''' main window state; Cancel keeps this form open by setting e.Cancel.
    ''' </summary>
    Private Sub EntryForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If bTextWraped2 = False Then
            If MsgBox(StringDecoder.Decode(-413659003), MsgBoxStyle.OkCancel, StringDecoder.Decode(-413658918)) = MsgBoxResult.Ok Then
                AppContext.Forms.PriceListForm.Enabled = True
                AppContext.Forms.MainWindow.OpenedState = 0
                MainForm2.StatusText = StringDecoder.Decode(-413568259)
                ' The new status text is stored on MainForm2 first and then passed to
                ' ActivationState, so both hold the same value.
                ActivationState.ApplyActivationState(MainForm2.StatusText)
            Else
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

    Private Sub DatePicker_ValueChanged(sender As Object, e As System.EventArgs) Handles DatePicker.ValueChanged

    End Sub

    Private Sub SelectAllCheck_CheckedChanged(sender As Object, e As System.EventArgs) Handles SelectAllCheck.CheckedChanged
        ' Checking marks only the rows currently selected in the grid. Unchecking clears the mark
        ' on every row. Load disables this box once any row is pre-marked, so those marks cannot
        ' be cleared here.
        If SelectAllCheck.Checked = True Then
            For Each row In EntryGrid.Rows
                If row.Selected = True Then
                    CallByName(row.Cells(StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413578911), CallType.Let, True)
                End If
            Next
        Else
            For Each row In EntryGrid.Rows
                CallByName(row.Cells(StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413578911), CallType.Let, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clicking the label is the user's way to unlock the date picker, which the save button
    ''' requires, and it also changes the label text.
    ''' </summary>
    Private Sub DateLabel_Click(sender As Object, e As System.EventArgs) Handles DateLabel.Click
        DatePicker.Enabled = True
        DateLabel.Text = StringDecoder.Decode(-413538737)
    End Sub

    Private Sub EntryGrid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles EntryGrid.CellContentClick

    End Sub

End Class
