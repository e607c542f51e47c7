Partial Public NotInheritable Class AllocationForm
    Inherits Form

    ''' <summary>
    ''' Fills the allocation grid when the form loads. It builds a header row, then for each chapter
    ''' a chapter row, optional detail rows and a summary row, and then appends any chapters that
    ''' are missing. Any exception stops the fill and is reported.
    ''' </summary>
    Private Sub PopulateDetailGrid(sender As Object, e As EventArgs) Handles MyBase.Load
        ' factor and price live for the whole method, so a value set for one chapter is still
        ' there when the next chapter starts unless a line below assigns it again. As Doubles they
        ' both start at 0. In the main-table branch, a first chapter that finds no matching list
        ' or change-table row keeps factor 0. It then fails the factor = 100 test and takes the
        ' factor path, so its amounts come out as quantity * 0 / 100 = 0.
        Dim factor, price As Double
        ' _isLoading is raised before the first grid change. Neither the normal path nor the catch
        ' block lowers it again in this method, so it is still True when the method returns either
        ' way.
        _isLoading = True
        Try
            ' The grid is moved to the left edge and enabled, and dgvElencoprezzi is hidden. All
            ' of this happens before any row is added, so the rows below are built in the grid
            ' that is on show.
            DgvTariffa.Left = 10
            dgvElencoprezzi.Visible = False
            DgvTariffa.Enabled = True
            ' rowIndex tracks the next row position in the new-allocation pass and the display
            ' branches. lastRow tracks the last row in the append pass that runs after them and
            ' starts from the end of whatever those built.
            Dim rowIndex, lastRow As Integer
            Dim totalQuantity As Double
            Dim sourceRow As Object
            ' progressive stays 0 when the display branch finds no stored rows. That 0 is then the
            ' value the button test below compares with, and the number the append pass stamps on
            ' any chapter it adds.
            Dim progressive As Integer = 0
            totalQuantity = 0
            Dim checkRow As Object
            ' addedQuantity is the quantity belonging to the number being shown. The
            ' new-allocation pass never assigns it, so there it stays 0, and the combined values
            ' there reduce to totalQuantity alone.
            Dim addedQuantity As Double
            Dim mainDetailRow, tempDetailRow, mainItemRow As Object
            Dim mainChangeRow As DataRow
            Dim tempItemRow As Object
            Dim tempChangeRow As DataRow
            ' isNew is used as a 0/1 flag by the duplicate-chapter scans. groupId holds the
            ' chapter id as an Integer, so CInt on an id that cannot be converted to a number
            ' throws and the catch block takes over.
            Dim isNew, groupId, rowCount As Integer
            Dim quantityValue As Double
            ' When the contract-manager flag is off, the main table is counted. When it is on,
            ' ColumnTable is first replaced with the items parsed from the last message, and its
            ' row count is used. The same flag chooses between the two table loops further down.
            If Not CBool(AppContext.Istanziato.cvar_mVarGenerale.ModManagercontratti) Then
                ' Here rowCount is the MainTable row count. It decides below whether the display
                ' branch has anything to show, and rowCount - 1 picks the row whose number and
                ' date are displayed.
                rowCount = GridEditorForm.MainTable.Rows.Count
            Else
                If CBool(AppContext.Istanziato.cvar_mVarGenerale.ModManagercontratti) Then
                    ' LoadItemsFromXml is given the last message, and its result replaces
                    ' ColumnTable on GridEditorForm, so every ColumnTable read below sees the
                    ' parsed items. A result that is not a DataTable makes DirectCast throw, and
                    ' the catch block takes over before any row is added.
                    GridEditorForm.ColumnTable = DirectCast(ActivationState.LoadItemsFromXml(ActivationState.LastMessage), DataTable)
                End If
                ' rowCount now counts ColumnTable. When the flag is on, the display branch takes
                ' its last number and date from this table, and rowCount - 1 indexes into it.
                rowCount = GridEditorForm.ColumnTable.Rows.Count
            End If
            txtTariffa.BackColor = Color.White
            DgvTariffa.AllowUserToAddRows = False
            ' AllowUserToAddRows is turned off first so that the grid has no placeholder new row.
            ' Row 0 is then a real header row, and Rows.Count - 1 always points at the last row
            ' this method added. The end-of-grid marker below depends on that.
            DgvTariffa.Rows.Add(1)
            ' Row 0 gets an empty string in its id cell (-413583929) and in most other cells. The
            ' chapter-existence scans below visit every grid row including this one, so there they
            ' meet an empty string rather than an unset cell.
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413583929)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413583926)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574604)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574715)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413594119)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413594132)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574906)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413593750)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574583)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574530)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413584091)).Value = String.Empty
            ' Six header cells get fixed texts instead of blanks. The -413574613, -413574943 and
            ' -413575044 cells share one text, and -413574565, -413575152 and -413575063 each get
            ' a different one.
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574613)).Value = StringDecoder.Decode(-413539920)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574565)).Value = StringDecoder.Decode(-413575777)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575130)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575079)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574943)).Value = StringDecoder.Decode(-413539920)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575152)).Value = StringDecoder.Decode(-413539910)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575153)).Value = String.Empty
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575044)).Value = StringDecoder.Decode(-413539920)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575063)).Value = StringDecoder.Decode(-413575796)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574266)).Value = String.Empty
            ' Seven header cells are set bold at size 8 in the font named by -413584871. Each line
            ' builds its own Font object, so a change to the header font has to be made on all
            ' seven lines.
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413593750)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413574943)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575152)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413584075)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413584043)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575044)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            DgvTariffa.Rows(0).Cells(StringDecoder.Decode(-413575063)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8, FontStyle.Bold)
            ' The header row is read-only. Its bold cells and fixed texts are set once here and
            ' not recalculated.
            DgvTariffa.Rows(0).ReadOnly = True
            ' Column styles reach every row, including the header and summary rows. The gray group
            ' is -413574943 and its two derived amounts, -413575152 and -413575153, which receive
            ' totalQuantity and the values computed from it. The light-yellow group holds the
            ' -413584056 quantity and its two amounts, -413575130 and -413575079, along with
            ' -413584124, -413584091, -413574613 and -413574565.
            DgvTariffa.Columns(StringDecoder.Decode(-413574943)).DefaultCellStyle.BackColor = Color.LightGray
            DgvTariffa.Columns(StringDecoder.Decode(-413575152)).DefaultCellStyle.BackColor = Color.LightGray
            DgvTariffa.Columns(StringDecoder.Decode(-413575153)).DefaultCellStyle.BackColor = Color.LightGray
            ' The -413575757 format is set on exactly the three columns that receive a value
            ' divided by the -413575011 cell: -413575153, -413575079 and -413574266. A new divided
            ' column would need the same format to display alike.
            DgvTariffa.Columns(StringDecoder.Decode(-413575153)).DefaultCellStyle.Format = StringDecoder.Decode(-413575757)
            DgvTariffa.Columns(StringDecoder.Decode(-413584124)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413584091)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413574613)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413574565)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413584056)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413575130)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413575079)).DefaultCellStyle.BackColor = Color.LightYellow
            DgvTariffa.Columns(StringDecoder.Decode(-413575079)).DefaultCellStyle.Format = StringDecoder.Decode(-413575757)
            DgvTariffa.Columns(StringDecoder.Decode(-413574266)).DefaultCellStyle.Format = StringDecoder.Decode(-413575757)
            Me.WindowState = FormWindowState.Maximized
            ' rowIndex starts at 1 because row 0 is the header. In each chapter block, rowIndex
            ' equals Rows.Count just before a Rows.Add, so the new row sits at rowIndex. Adding or
            ' removing an Add without matching the increments shifts every later write onto the
            ' wrong row.
            rowIndex = 1
            addedQuantity = 0
            isNew = 0
            Dim mainRow, tempRow, mainSumRow, tempTotalRow, mainTotalRow, tempSumRow, checkTotalRow As Object
            ' DisplayTariffa = 1 starts a new allocation from the article grid. Any other value
            ' shows the last allocation stored in the tables.
            If AppContext.Istanziato.cvar_mVarGenerale.DisplayTariffa = 1 Then
                ' Numbering in this branch always reads MainTable, whatever the contract-manager
                ' flag chose above. rowCount is not consulted here, so a ColumnTable loaded from
                ' the message does not affect the new number.
                If GridEditorForm.MainTable.Rows.Count = 0 Then
                    progressive = 1
                Else
                    ' A new allocation takes the number one past the last row's value, so 7
                    ' becomes 8. It takes 1 when there are no rows.
                    progressive = CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639)) + 1)
                End If
                ' The new number is shown in txtTariffa and is also stamped on each chapter row
                ' built in this pass, as well as on any chapter the append pass adds later.
                txtTariffa.Text = CStr(progressive)
                ' In this mode the date comes from the article form's date picker. The display
                ' branch reads the date from the last table row instead.
                In_Data.Value = AppContext.Istanziato.ArticoliForm.DatePicker.Value
                ' Each source cell is read with two nested late-bound CallByName gets. The inner
                ' call passes the column key to -413575877 on the row, and the outer call reads
                ' -413575889 from what that returns. Chapter values in this pass are read through
                ' -413575889, while the display branches read grid cells through -413578911.
                For Each sourceRow In AppContext.Istanziato.ArticoliForm.EntryGrid.Rows
                    ' Only source rows that pass this two-part test get a chapter row and a
                    ' summary row. The same test is repeated when missing chapters are added near
                    ' the end, so the two must change together or chapters will be added twice or
                    ' never.
                    If CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413578911), CallType.Get) <> CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413539899), CallType.Get) Then
                        ' The chapter row is appended at rowIndex, which equals Rows.Count before
                        ' this call, so every cell write below lands on the new row.
                        DgvTariffa.Rows.Add()
                        totalQuantity = 0
                        ' A source id that CInt cannot convert throws here, after the Add above
                        ' but before any cell of the new row is filled. The catch block then
                        ' leaves that empty row in the grid, and no end marker is written.
                        groupId = CInt(CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get))
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value = progressive
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583926)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583926)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574715)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574715)), StringDecoder.Decode(-413575889), CallType.Get)
                        ' The chapter marker is written as a fixed value rather than copied. Every
                        ' chapter row built here therefore carries -413579115 in -413594229, the
                        ' same value the source row was tested for.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594119)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594119)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575916)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575916)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575830)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576037)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594161)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594357)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574583)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574530)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574530)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413575889), CallType.Get)
                        ' factor is reset to 100 for each new chapter. 100 selects the price path
                        ' wherever the code compares with the literal 100.
                        factor = 100
                        ' A numeric price cell is rounded to two decimals, half to even, so 3.125
                        ' becomes 3.12. A factor is read from its cell only when the price is not
                        ' numeric. Otherwise factor stays at 100.
                        If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value) Then
                            price = Math.Round(CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                        Else
                            ' The three tests are joined with And, not AndAlso, so all three are
                            ' evaluated even when the cell holds Nothing.
                            If (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197)) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079)) Then
                                ' A non-numeric price that is neither of the two excluded strings
                                ' is split on the separator, and its first part is parsed. The
                                ' text comes from the source row, not from the grid cell that was
                                ' just tested.
                                price = CDbl(Split(CStr(CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413575889), CallType.Get)), StringDecoder.Decode(-413579079))(0))
                            End If
                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                factor = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value)
                            End If
                        End If
                        ' In a new allocation the chapter's -413584056 quantity is left blank. The
                        ' quantity computed below goes into -413574943 and -413575044 instead.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
                        ' Chapter rows are read-only. Their quantities and amounts are derived
                        ' from the tables, not typed in.
                        DgvTariffa.Rows(rowIndex).ReadOnly = True
                        ' In this branch totalQuantity adds up the -413584056 value of every
                        ' main-table row with the same id, whatever its progressive number.
                        If GridEditorForm.MainTable.Rows.Count <> 0 Then
                            ' For example, three table rows with this id holding 10, 20 and 10,
                            ' under any progressive numbers, give a totalQuantity of 40.
                            For Each totalRow As Object In GridEditorForm.MainTable.Rows
                                ' AndAlso stops the test when the chapter's id text is empty, so a
                                ' chapter without an id sums nothing. An id cell holding Nothing
                                ' makes ToString throw. A matching row whose quantity is DBNull
                                ' makes CDbl throw. In both cases the catch block takes over.
                                If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = totalRow(StringDecoder.Decode(-413583929)) Then
                                    ' The running sum keeps fractional quantities.
                                    totalQuantity = CDbl(totalRow(StringDecoder.Decode(-413584056))) + totalQuantity
                                End If
                            Next
                        End If
                        ' The replacement matters on the price path below, which multiplies
                        ' totalQuantity by this cell itself rather than by price. A cell holding
                        ' Nothing makes ToString throw here.
                        If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value.ToString() = StringDecoder.Decode(-413576004) Then
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 0
                        End If
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574943)).Value = totalQuantity
                        ' One path uses the price; the other scales totalQuantity by factor / 100.
                        ' In this branch the comparison value comes from a decoded string, while
                        ' the main-table branch compares with the literal 100.
                        If factor = CDbl(StringDecoder.Decode(-413539851)) Then
                            ' CDbl runs here with no empty check, so an empty or non-numeric
                            ' -413574583 cell throws and the catch block takes over.
                            quantityValue = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value)
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value
                            ' The amount is divided by the -413575011 cell without an IsNumeric
                            ' check. A non-numeric divisor there ends the whole load in the catch
                            ' block, and the grid keeps only the rows added so far. The main-table
                            ' branch checks IsNumeric first.
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                        Else
                            ' With a factor other than the comparison value, the amount is
                            ' totalQuantity * factor / 100. For example, 40 * 25 / 100 = 10.
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * factor / 100
                            ' For example, an amount of 10 and a divisor cell of 4 give 2.5 here.
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                        End If
                        ' In a new allocation no quantity is added for the current number, so the
                        ' combined quantity -413575044 equals totalQuantity.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value = totalQuantity
                        If factor = CDbl(StringDecoder.Decode(-413539851)) Then
                            ' On the price path the combined amount adds the -413575130 cell to
                            ' the amount above. This pass does not write -413575130 on the chapter
                            ' row, so the sum uses whatever that new cell holds.
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value + DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                        Else
                            ' addedQuantity is still 0 in this branch, so this equals
                            ' totalQuantity * factor / 100. For example, 40 * 25 / 100 = 10, the
                            ' same as the amount above.
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = (totalQuantity + addedQuantity) * factor / 100
                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                        End If
                        ' rowIndex now points one past the chapter row, where the summary row is
                        ' about to be added.
                        rowIndex += 1
                        DgvTariffa.Rows.Add()
                        ' The summary row also carries the chapter id. The duplicate scans compare
                        ' ids on every grid row, so the summary row, too, counts as proof that the
                        ' chapter exists.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get)
                        ' Summary rows carry the -413575853 marker in the -413594229 cell. Chapter
                        ' rows carry -413579115 and detail rows -413575833, and that cell is what
                        ' tells the three kinds apart.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                        ' The -413594343 cell gets the same fixed text and tooltip on every
                        ' summary row this method builds. In the display branches, chapter rows
                        ' get a value copied from the list or change table in that cell instead.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = StringDecoder.Decode(-413539841)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).ToolTipText = StringDecoder.Decode(-413559175)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575853)
                        ' The summary's remaining text cells are copied from the same source row
                        ' as the chapter row, so chapter and summary share these values.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575830)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576037)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594161)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594357)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413575889), CallType.Get)
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value = CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413579106)), StringDecoder.Decode(-413575889), CallType.Get)
                        ' The summary row's quantity and amount cells are set to empty strings
                        ' rather than numbers, so nothing here treats them as values.
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574943)).Value = String.Empty
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value = String.Empty
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = String.Empty
                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = String.Empty
                        ' After the summary row, rowIndex equals Rows.Count again, ready for the
                        ' next chapter.
                        rowIndex += 1
                    End If
                Next
                ' When no source row passed the test, Rows.Count - 1 is 0, and the end marker
                ' lands on the header row.
                DgvTariffa.Rows(DgvTariffa.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).Value = StringDecoder.Decode(-413567241)
                DgvTariffa.Rows(DgvTariffa.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = StringDecoder.Decode(-413539864)
            Else
                ' With no stored rows there is nothing to show. The grid keeps only its header
                ' row, and a message is shown.
                If rowCount <> 0 Then
                    If Not CBool(AppContext.Istanziato.cvar_mVarGenerale.ModManagercontratti) Then
                        ' Display mode reuses the last row's own number rather than adding one. It
                        ' then shows that allocation together with its date.
                        progressive = CInt(GridEditorForm.MainTable.Rows(rowCount - 1)(StringDecoder.Decode(-413593639)))
                    Else
                        progressive = CInt(GridEditorForm.ColumnTable.Rows(rowCount - 1)(StringDecoder.Decode(-413593639)))
                    End If
                    ' The shown number goes into txtTariffa. It is also the number that chapters
                    ' are matched against in the loop below.
                    txtTariffa.Text = CStr(progressive)
                    If Not CBool(AppContext.Istanziato.cvar_mVarGenerale.ModManagercontratti) Then
                        ' CDate on the stored date throws for DBNull or for text that is not a
                        ' date. The catch block then takes over before any chapter is added.
                        In_Data.Value = CDate(GridEditorForm.MainTable.Rows(rowCount - 1)(StringDecoder.Decode(-413593620)))
                    Else
                        In_Data.Value = CDate(GridEditorForm.ColumnTable.Rows(rowCount - 1)(StringDecoder.Decode(-413593620)))
                    End If
                    rowIndex = 1
                    addedQuantity = 0
                    If Not CBool(AppContext.Istanziato.cvar_mVarGenerale.ModManagercontratti) Then
                        ' Only rows of the progressive being shown are turned into chapters.
                        ' Several table rows can share one chapter id.
                        For Each mainRow In GridEditorForm.MainTable.Rows
                            ' Rows are visited in table order, so chapters appear in the grid in
                            ' the order in which their first row for this number occurs in
                            ' MainTable.
                            If mainRow(StringDecoder.Decode(-413593639)) = progressive Then
                                isNew = 1
                                ' A chapter already in the grid is not added again. Ids are
                                ' compared as text, and the header row's empty id never matches a
                                ' real id.
                                For Each gridRow As Object In DgvTariffa.Rows
                                    ' The table id is compared as text with the grid value read
                                    ' through -413578911. A chapter added earlier in this loop
                                    ' carries the id on its chapter, detail and summary rows, so
                                    ' later table rows with the same id find a match and are
                                    ' skipped.
                                    If mainRow(StringDecoder.Decode(-413583929)).ToString() = CallByName(CallByName(gridRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413578911), CallType.Get) Then
                                        isNew = 0
                                        Exit For
                                    End If
                                Next
                                If isNew <> 0 Then
                                    DgvTariffa.Rows.Add()
                                    ' groupId is set here from the table id. Further down it is
                                    ' set again from the chapter cell before the detail loop uses
                                    ' it.
                                    groupId = CInt(mainRow(StringDecoder.Decode(-413583929)))
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value = progressive
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = mainRow(StringDecoder.Decode(-413583929))
                                    ' The ElencoForm rows are applied first and the ChangeTable
                                    ' rows after them, so a matching ChangeTable row overwrites
                                    ' what the list supplied. Within each source the last matching
                                    ' row wins.
                                    For Each mainItemRow In AppContext.Istanziato.ElencoForm.PriceGrid.Rows
                                        ' price and factor are not reset for each chapter. When
                                        ' neither the list nor the change table has a matching
                                        ' row, this chapter keeps the price and factor left over
                                        ' from the previous chapter.
                                        If CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = mainRow(StringDecoder.Decode(-413583929)) Then
                                            ' A list row matches when its marker reads -413579115
                                            ' and the id it reads through -413578883 and
                                            ' -413575812 equals this chapter's id. Each matching
                                            ' row overwrites the chapter's text cells in turn.
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574715)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574715)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594119)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594119)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575830)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576037)), StringDecoder.Decode(-413578911), CallType.Get)
                                            ' Chapter rows get the list's -413594343 value here,
                                            ' while summary rows get the fixed text set further
                                            ' down.
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594343)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594161)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594357)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574583)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574530)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574530)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = CallByName(CallByName(mainItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413578911), CallType.Get)
                                            ' The price is parsed from the cell just copied, not
                                            ' from the list row. A numeric text is rounded to two
                                            ' decimals; for example, 2.456 becomes 2.46.
                                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value) Then
                                                price = Math.Round(CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                                            ElseIf (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197)) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079)) Then
                                                price = CDbl(Split(CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413579079))(0))
                                            End If
                                            ' Here a non-numeric factor cell sets factor back to
                                            ' 100 on each match, so the last matching row decides
                                            ' the factor.
                                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                                factor = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value)
                                            Else
                                                factor = 100
                                            End If
                                        End If
                                    Next
                                    ' A matching change-table row replaces the text cells and,
                                    ' through the same parse as above, price and factor. Because
                                    ' this loop runs after the list loop, it has the final say.
                                    For Each mainChangeRow In GridEditorForm.ChangeTable.Rows
                                        If mainChangeRow(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso mainChangeRow(StringDecoder.Decode(-413575812)) = mainRow(StringDecoder.Decode(-413583929)) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574715)).Value = mainChangeRow(StringDecoder.Decode(-413574715))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594119)).Value = mainChangeRow(StringDecoder.Decode(-413594119))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = mainChangeRow(StringDecoder.Decode(-413575830))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = mainChangeRow(StringDecoder.Decode(-413576037))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = mainChangeRow(StringDecoder.Decode(-413594343))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = mainChangeRow(StringDecoder.Decode(-413594161))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = mainChangeRow(StringDecoder.Decode(-413594357))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value = mainChangeRow(StringDecoder.Decode(-413574583))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574530)).Value = mainChangeRow(StringDecoder.Decode(-413574530))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = mainChangeRow(StringDecoder.Decode(-413576055))
                                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value) Then
                                                price = Math.Round(CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                                            ElseIf (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197)) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079)) Then
                                                price = CDbl(Split(CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413579079))(0))
                                            End If
                                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                                factor = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value)
                                            Else
                                                factor = 100
                                            End If
                                        End If
                                    Next
                                    ' addedQuantity is cleared before summing, so it holds only
                                    ' this chapter's quantity for the shown number.
                                    addedQuantity = 0
                                    For Each mainSumRow In GridEditorForm.MainTable.Rows
                                        ' The addedQuantity sum covers main-table rows with this
                                        ' chapter's id and the current progressive number. DBNull
                                        ' quantities are skipped rather than converted.
                                        If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = mainSumRow(StringDecoder.Decode(-413583929)) AndAlso mainSumRow(StringDecoder.Decode(-413593639)) = progressive AndAlso Not IsDBNull(mainSumRow(StringDecoder.Decode(-413584056))) Then
                                            addedQuantity = CDbl(mainSumRow(StringDecoder.Decode(-413584056))) + addedQuantity
                                        End If
                                    Next
                                    ' The summed quantity is written to -413584056 as a number,
                                    ' which the combined quantity below adds to totalQuantity.
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = addedQuantity
                                    ' factor here is whatever the last matching list or
                                    ' change-table row set. When neither matched, it is the value
                                    ' left from the previous chapter.
                                    If factor = 100 Then
                                        ' With factor 100, the amount is quantity times price. For
                                        ' example, 6 * 2.5 = 15. Otherwise it is quantity * factor
                                        ' / 100, so 6 * 25 / 100 = 1.5.
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value = addedQuantity * price
                                        ' With the 15 from the example above and a divisor cell of
                                        ' 3, this gives 5. The division on this path runs without
                                        ' the IsNumeric test used on the factor path.
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575079)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value = addedQuantity * factor / 100
                                        ' Here the division runs only when the divisor cell is
                                        ' numeric. Otherwise the -413575079 cell stays empty.
                                        If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575079)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                        End If
                                    End If
                                    ' The chapter row is made read-only after its current-number
                                    ' cells are filled. The remaining computed cells are still
                                    ' written by code, because ReadOnly only blocks editing by the
                                    ' user.
                                    DgvTariffa.Rows(rowIndex).ReadOnly = True
                                    If GridEditorForm.MainTable.Rows.Count <> 0 Then
                                        For Each mainTotalRow In GridEditorForm.MainTable.Rows
                                            ' Only rows of other progressive numbers go into
                                            ' totalQuantity. The current progressive's rows were
                                            ' already added to addedQuantity, so each row is
                                            ' counted exactly once.
                                            If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = mainTotalRow(StringDecoder.Decode(-413583929)) AndAlso mainTotalRow(StringDecoder.Decode(-413593639)) <> progressive Then
                                                totalQuantity = CDbl(mainTotalRow(StringDecoder.Decode(-413584056))) + totalQuantity
                                            End If
                                        Next
                                    End If
                                    ' quantityValue is converted only when -413574583 is not an
                                    ' empty string. A non-numeric text other than an empty one
                                    ' still throws.
                                    If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value <> String.Empty Then
                                        quantityValue = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value)
                                    End If
                                    ' A missing price cell and the -413576004 text are both
                                    ' replaced by 0. The amounts below multiply by price, not by
                                    ' this cell, so the replacement changes only what is shown and
                                    ' what priceText later copies to the detail rows.
                                    If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing Then
                                        If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value.ToString() = StringDecoder.Decode(-413576004) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 0
                                        End If
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 0
                                    End If
                                    ' totalQuantity here holds only the quantities of other
                                    ' numbers for this id, summed just above.
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574943)).Value = totalQuantity
                                    ' The same factor = 100 test that was used for the
                                    ' current-number amounts keeps both amount pairs of a chapter
                                    ' on one path.
                                    If factor = 100 Then
                                        ' For example, 40 from other numbers at a price of 2.5
                                        ' gives 100, and a divisor cell of 4 then gives 25. With
                                        ' factor 25 instead, the path below gives 40 * 25 / 100 =
                                        ' 10.
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * price
                                        If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                        End If
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * factor / 100
                                        If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                        End If
                                    End If
                                    ' The combined quantity is the other-progressive total plus
                                    ' this progressive's quantity. For example, 40 + 6 = 46, and
                                    ' with factor 25 the next line gives 46 * 25 / 100 = 11.5.
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value = totalQuantity + DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value
                                    ' As with the amounts above, the literal 100 picks the path,
                                    ' so a factor of exactly 100 read from a cell also lands on
                                    ' the price path.
                                    If factor = 100 Then
                                        ' With factor 100, the combined amount is the sum of the
                                        ' two amounts already computed rather than a new product.
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value + DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value
                                        If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                        End If
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value * factor / 100
                                        If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                        End If
                                    End If
                                    addedQuantity = 0
                                    ' Both sums are zeroed here so the next chapter starts from 0.
                                    ' totalQuantity starts at 0 for the first chapter only because
                                    ' it was set at the top of the method.
                                    totalQuantity = 0
                                    ' progressive and groupId are read back from the chapter row,
                                    ' so the detail loop below matches table rows on the values
                                    ' actually shown.
                                    progressive = CInt(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value)
                                    groupId = CInt(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value)
                                    Dim priceText As String
                                    ' The texts shared by all of this chapter's detail rows are
                                    ' captured once from the chapter row. This happens before the
                                    ' detail loop starts adding rows and moving rowIndex.
                                    Dim descriptionText As String = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574667)).Value)
                                    Dim detailText As String = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574662)).Value)
                                    ' The factor stamped on detail rows comes from the -413594161
                                    ' cell when that cell is numeric. If it is not, the factor
                                    ' used for the chapter's amounts is kept.
                                    If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value) Then
                                        factor = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value)
                                    End If
                                    Dim unitText As String = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value)
                                    ' Detail rows receive the chapter's price as text, as read
                                    ' after any replacement with 0 above.
                                    priceText = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value)
                                    ' Each MainTable row with this chapter's id and the shown
                                    ' number becomes one detail row, in table order. groupId and
                                    ' progressive are compared late-bound with the table values.
                                    For Each mainDetailRow In GridEditorForm.MainTable.Rows
                                        If mainDetailRow(StringDecoder.Decode(-413583929)) = groupId AndAlso mainDetailRow(StringDecoder.Decode(-413593639)) = progressive Then
                                            ' Rows.Add comes before the increment here because
                                            ' rowIndex still points at the chapter row or the
                                            ' previous detail row.
                                            DgvTariffa.Rows.Add()
                                            rowIndex += 1
                                            ' Detail quantities are copied as stored. A DBNull
                                            ' quantity, which the sum above skipped, is still
                                            ' placed in the detail row.
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = mainDetailRow(StringDecoder.Decode(-413584056))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575916)).Value = mainDetailRow(StringDecoder.Decode(-413575916))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = descriptionText
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = detailText
                                            ' Every detail row of this chapter gets the same
                                            ' factor and price text, captured before the loop.
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = factor
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = unitText
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value = progressive
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = groupId
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583926)).Value = mainDetailRow(StringDecoder.Decode(-413583926))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = priceText
                                            ' A stored value of 1 is shown as an empty cell, and
                                            ' any other value is copied as it is. The same rule
                                            ' applies to all four of these columns.
                                            If mainDetailRow(StringDecoder.Decode(-413584124)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584124)).Value = mainDetailRow(StringDecoder.Decode(-413584124))
                                            End If
                                            If mainDetailRow(StringDecoder.Decode(-413584043)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584043)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584043)).Value = mainDetailRow(StringDecoder.Decode(-413584043))
                                            End If
                                            If mainDetailRow(StringDecoder.Decode(-413584075)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584075)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584075)).Value = mainDetailRow(StringDecoder.Decode(-413584075))
                                            End If
                                            If mainDetailRow(StringDecoder.Decode(-413584091)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584091)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584091)).Value = mainDetailRow(StringDecoder.Decode(-413584091))
                                            End If
                                        End If
                                    Next
                                    ' The summary row copies several fields from rowIndex - 1.
                                    ' That is the last detail row, or the chapter row itself when
                                    ' the chapter has no detail rows.
                                    rowIndex += 1
                                    ' Here the increment comes before Rows.Add, unlike in the
                                    ' detail loop. In both orders rowIndex ends equal to
                                    ' Rows.Count - 1, the row just added.
                                    DgvTariffa.Rows.Add()
                                    ' The id is copied from rowIndex - 1, which is either the last
                                    ' detail row or the chapter row. Both carry the chapter's id.
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413583929)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = StringDecoder.Decode(-413539841)
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).ToolTipText = StringDecoder.Decode(-413559175)
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575853)
                                    ' Each copied field reads a different column on the row above
                                    ' from the one it writes. -413574667 goes into -413575830,
                                    ' -413574662 into -413576037, -413579106 into -413594161, and
                                    ' -413584025 into -413576055.
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413574667)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413574662)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413579106)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413594357)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413584025)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574943)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = String.Empty
                                    rowIndex += 1
                                End If
                            End If
                        Next
                    Else
                        ' This loop mirrors the main-table one above but reads ColumnTable. There
                        ' are differences that must be kept in mind when changing either copy.
                        For Each tempRow In GridEditorForm.ColumnTable.Rows
                            ' As in the main-table branch, only ColumnTable rows of the shown
                            ' number become chapters, in table order, and a chapter id already in
                            ' the grid is skipped.
                            If tempRow(StringDecoder.Decode(-413593639)) = progressive Then
                                isNew = 1
                                For Each gridRow As Object In DgvTariffa.Rows
                                    If tempRow(StringDecoder.Decode(-413583929)).ToString() = CallByName(CallByName(gridRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413578911), CallType.Get) Then
                                        isNew = 0
                                        Exit For
                                    End If
                                Next
                                If isNew <> 0 Then
                                    DgvTariffa.Rows.Add()
                                    groupId = CInt(tempRow(StringDecoder.Decode(-413583929)))
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value = progressive
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = tempRow(StringDecoder.Decode(-413583929))
                                    ' In this branch the list rows set only the text fields. Price
                                    ' and factor are recomputed only from matching change-table
                                    ' rows.
                                    For Each tempItemRow In AppContext.Istanziato.ElencoForm.PriceGrid.Rows
                                        ' Price and factor are not touched here. A chapter with no
                                        ' matching change-table row therefore keeps the previous
                                        ' chapter's price and factor, or 0 for both on the first
                                        ' chapter.
                                        If CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = tempRow(StringDecoder.Decode(-413583929)) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574715)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574715)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594119)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594119)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575830)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576037)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594343)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594161)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594357)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574583)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574530)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574530)), StringDecoder.Decode(-413578911), CallType.Get)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = CallByName(CallByName(tempItemRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413578911), CallType.Get)
                                        End If
                                    Next
                                    For Each tempChangeRow In GridEditorForm.ChangeTable.Rows
                                        If tempChangeRow(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso tempChangeRow(StringDecoder.Decode(-413575812)) = tempRow(StringDecoder.Decode(-413583929)) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574715)).Value = tempChangeRow(StringDecoder.Decode(-413574715))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594119)).Value = tempChangeRow(StringDecoder.Decode(-413594119))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = tempChangeRow(StringDecoder.Decode(-413575830))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = tempChangeRow(StringDecoder.Decode(-413576037))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = tempChangeRow(StringDecoder.Decode(-413594343))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = tempChangeRow(StringDecoder.Decode(-413594161))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = tempChangeRow(StringDecoder.Decode(-413594357))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value = tempChangeRow(StringDecoder.Decode(-413574583))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574530)).Value = tempChangeRow(StringDecoder.Decode(-413574530))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = tempChangeRow(StringDecoder.Decode(-413576055))
                                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value) Then
                                                price = Math.Round(CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                                            ElseIf (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197)) And (DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079)) Then
                                                price = CDbl(Split(CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413579079))(0))
                                            End If
                                            If IsNumeric(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                                factor = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value)
                                            Else
                                                factor = 100
                                            End If
                                        End If
                                    Next
                                    ' addedQuantity is 0 here. It was set before this loop, or it
                                    ' was reset at the end of the previous chapter.
                                    For Each tempSumRow In GridEditorForm.ColumnTable.Rows
                                        If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = tempSumRow(StringDecoder.Decode(-413583929)) AndAlso tempSumRow(StringDecoder.Decode(-413593639)) = progressive Then
                                            ' Unlike the main-table branch, DBNull values are not
                                            ' skipped here. CDbl on DBNull throws, which ends the
                                            ' load in the catch block.
                                            addedQuantity = CDbl(tempSumRow(StringDecoder.Decode(-413584056))) + addedQuantity
                                        End If
                                    Next
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = addedQuantity
                                    ' Within this branch three different tests choose between
                                    ' price and factor. This one compares factor with the decoded
                                    ' value, the total loop below compares it with the literal
                                    ' 100, and the amounts further down test for an empty factor
                                    ' cell.
                                    If factor = CDbl(StringDecoder.Decode(-413539851)) Then
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value = addedQuantity * price
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575079)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value = addedQuantity * factor / 100
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575079)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    End If
                                    DgvTariffa.Rows(rowIndex).ReadOnly = True
                                    If GridEditorForm.ColumnTable.Rows.Count <> 0 Then
                                        For Each tempTotalRow In GridEditorForm.ColumnTable.Rows
                                            If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = tempTotalRow(StringDecoder.Decode(-413583929)) AndAlso tempTotalRow(StringDecoder.Decode(-413593639)) <> progressive Then
                                                ' When factor is not 100, the -413584124 value is
                                                ' added to the total instead of the -413584056
                                                ' value.
                                                If factor <> 100 Then
                                                    totalQuantity = CDbl(tempTotalRow(StringDecoder.Decode(-413584124))) + totalQuantity
                                                Else
                                                    totalQuantity = CDbl(tempTotalRow(StringDecoder.Decode(-413584056))) + totalQuantity
                                                End If
                                            End If
                                        Next
                                    End If
                                    ' quantityValue is converted even when the cell is empty. The
                                    ' main-table branch checks for an empty string before
                                    ' converting.
                                    quantityValue = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574583)).Value)
                                    If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing Then
                                        If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value.ToString() = StringDecoder.Decode(-413576004) Then
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 0
                                        End If
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 0
                                    End If
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574943)).Value = totalQuantity
                                    ' Here the choice between the price path and the factor path
                                    ' depends on whether the factor cell is empty, not on the
                                    ' factor's value.
                                    If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                                        ' For example, an empty factor cell with a total of 40 and
                                        ' a price of 2.5 gives 100. With a filled cell and a
                                        ' factor of 25, the total of 40 gives 40 * 25 / 100 = 10.
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * price
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * factor / 100
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    End If
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value = totalQuantity + DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value
                                    ' The combined amount uses the same empty-cell test as the
                                    ' amounts above, so both stay on one path for a chapter.
                                    If DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575152)).Value + DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575130)).Value
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    Else
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value * factor / 100
                                        DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                    End If
                                    addedQuantity = 0
                                    totalQuantity = 0
                                    progressive = CInt(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value)
                                    groupId = CInt(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value)
                                    Dim priceText As String
                                    Dim descriptionText As String = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574667)).Value)
                                    Dim detailText As String = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574662)).Value)
                                    ' The factor is converted without an IsNumeric check. A
                                    ' non-numeric -413594161 cell throws and ends the load in the
                                    ' catch block.
                                    factor = CDbl(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value)
                                    Dim unitText As String = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value)
                                    priceText = CStr(DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value)
                                    ' Detail rows are taken from ColumnTable with the same id and
                                    ' number test and the same cell layout as in the main-table
                                    ' branch. The two loops have to stay in step.
                                    For Each tempDetailRow In GridEditorForm.ColumnTable.Rows
                                        If tempDetailRow(StringDecoder.Decode(-413583929)) = groupId AndAlso tempDetailRow(StringDecoder.Decode(-413593639)) = progressive Then
                                            DgvTariffa.Rows.Add()
                                            rowIndex += 1
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = tempDetailRow(StringDecoder.Decode(-413584056))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575916)).Value = tempDetailRow(StringDecoder.Decode(-413575916))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833)
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = descriptionText
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = detailText
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = factor
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = unitText
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413593639)).Value = progressive
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = groupId
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583926)).Value = tempDetailRow(StringDecoder.Decode(-413583926))
                                            DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584025)).Value = priceText
                                            If tempDetailRow(StringDecoder.Decode(-413584124)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584124)).Value = tempDetailRow(StringDecoder.Decode(-413584124))
                                            End If
                                            If tempDetailRow(StringDecoder.Decode(-413584043)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584043)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584043)).Value = tempDetailRow(StringDecoder.Decode(-413584043))
                                            End If
                                            If tempDetailRow(StringDecoder.Decode(-413584075)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584075)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584075)).Value = tempDetailRow(StringDecoder.Decode(-413584075))
                                            End If
                                            If tempDetailRow(StringDecoder.Decode(-413584091)) = 1 Then
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584091)).Value = String.Empty
                                            Else
                                                DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584091)).Value = tempDetailRow(StringDecoder.Decode(-413584091))
                                            End If
                                        End If
                                    Next
                                    ' The summary row is built as in the main-table branch, with
                                    ' its fields copied from the row at rowIndex - 1.
                                    rowIndex += 1
                                    DgvTariffa.Rows.Add()
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413583929)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).Value = StringDecoder.Decode(-413539841)
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343)).ToolTipText = StringDecoder.Decode(-413559175)
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575853)
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575830)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413574667)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576037)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413574662)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594161)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413579106)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413594357)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413594357)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413576055)).Value = DgvTariffa.Rows(rowIndex - 1).Cells(StringDecoder.Decode(-413584025)).Value
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574943)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575044)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413575063)).Value = String.Empty
                                    DgvTariffa.Rows(rowIndex).Cells(StringDecoder.Decode(-413574266)).Value = String.Empty
                                    rowIndex += 1
                                End If
                            End If
                        Next
                    End If
                Else
                    ' The message box is modal, so the load waits here until it is closed. The
                    ' append pass below still runs afterwards.
                    MsgBox(StringDecoder.Decode(-413540035), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                End If
            End If
            ' The button is enabled only when the last main-table row belongs to the progressive
            ' number now shown.
            If GridEditorForm.MainTable.Rows.Count > 0 AndAlso GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639)) = progressive Then
                ' Nothing in this method disables the button, so when the test fails its state is
                ' left as it was.
                btnRien_Prec.Enabled = True
            End If
            ' isNew is cleared before the append pass, and the scan below sets it again for each
            ' article that is checked.
            isNew = 0
            ' lastRow carries on from the end of the grid as built so far. Each Rows.Add is
            ' followed by lastRow += 1 to keep the two in step.
            lastRow = DgvTariffa.Rows.Count - 1
            ' ErrorCount = 1 is the only trigger for this pass. It is reset to 0 right after, so a
            ' later load does not append the same chapters again unless it is set again.
            If GridEditorForm.ErrorCount = 1 Then
                ' Articles are visited in grid order, and appended chapters follow that order
                ' after the rows built above.
                For Each checkRow In AppContext.Istanziato.ArticoliForm.EntryGrid.Rows
                    ' This is the same row test as at the top of the method. Articles that pass it
                    ' but have no chapter in the grid yet are appended after everything built
                    ' above.
                    If CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413578911), CallType.Get) <> CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413539883)), StringDecoder.Decode(-413539899), CallType.Get) Then
                        ' isNew ends at 1 only when the loop runs to the end without a match. An
                        ' Exit on a match leaves 0. Row 0 guarantees the loop runs at least once,
                        ' so every check row reassigns isNew.
                        For Each gridRow As Object In DgvTariffa.Rows
                            ' The grid id is read through -413578911 and the article id through
                            ' -413575889. Every grid row is compared, so a chapter, detail or
                            ' summary row with the id counts as a match.
                            If CallByName(CallByName(gridRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413578911), CallType.Get) = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get) Then
                                isNew = 0
                                Exit For
                            End If
                            isNew = 1
                        Next
                        If isNew = 1 Then
                            ' The appended chapter row goes at the new end of the grid, and
                            ' lastRow is raised to point at it.
                            DgvTariffa.Rows.Add()
                            lastRow += 1
                            totalQuantity = 0
                            groupId = CInt(CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get))
                            ' Appended chapters are stamped with progressive as it stands now.
                            ' That is the new number in new-allocation mode, the shown number when
                            ' stored rows were displayed, or 0 when the display branch found no
                            ' stored rows.
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413593639)).Value = progressive
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413583929)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413583926)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583926)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574715)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574715)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594119)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594119)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575916)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575916)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575830)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575830)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413576037)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576037)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594161)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594161)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594357)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594357)), StringDecoder.Decode(-413575889), CallType.Get)
                            ' The -413574583 value is read once into amountValue, so it can be
                            ' tested before it is copied.
                            Dim amountValue As Object = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574583)), StringDecoder.Decode(-413575889), CallType.Get)
                            ' OrElse skips the numeric test for an empty value. For example, an
                            ' empty text or 0 leaves the cell blank, while 3 is copied. A text
                            ' that is neither empty nor numeric makes the late-bound comparison
                            ' with 0 throw.
                            If Convert.ToString(amountValue) = String.Empty OrElse amountValue = 0 Then
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574583)).Value = String.Empty
                            Else
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574583)).Value = amountValue
                            End If
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574530)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574530)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413576055)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413575889), CallType.Get)
                            ' As in the new-allocation pass, an appended chapter has no quantity
                            ' of its own for the shown number, so -413584056 is left blank.
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
                            DgvTariffa.Rows(lastRow).ReadOnly = True
                            If GridEditorForm.MainTable.Rows.Count <> 0 Then
                                For Each checkTotalRow In GridEditorForm.MainTable.Rows
                                    ' The sum covers MainTable rows with this id under any number,
                                    ' even when the flag pointed the display branch at
                                    ' ColumnTable.
                                    If DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413583929)).Value = checkTotalRow(StringDecoder.Decode(-413583929)) Then
                                        ' The factor tested here is whatever the previous chapter
                                        ' left behind, because the factor for this row is only
                                        ' read further down.
                                        If factor = CDbl(StringDecoder.Decode(-413539851)) Then
                                            ' Here -413584124 is summed when factor equals the
                                            ' decoded comparison value. The ColumnTable branch
                                            ' sums -413584124 when factor differs from the literal
                                            ' 100, so the two tests should be compared before
                                            ' either is changed.
                                            totalQuantity = CDbl(checkTotalRow(StringDecoder.Decode(-413584124))) + totalQuantity
                                        Else
                                            totalQuantity = CDbl(checkTotalRow(StringDecoder.Decode(-413584056))) + totalQuantity
                                        End If
                                    End If
                                Next
                            End If
                            If DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574583)).Value <> String.Empty Then
                                quantityValue = CDbl(DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574583)).Value)
                            End If
                            ' A particular text in the price cell is replaced by 0 before parsing,
                            ' and so is an empty cell on the next check. The parse below then
                            ' always gets something numeric or something with a known separator.
                            If DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value.ToString() = StringDecoder.Decode(-413576004) Then
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value = 0
                            End If
                            ' A cell holding Nothing has already thrown at the ToString call in
                            ' the test above, so this test only replaces an empty string.
                            If DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value.ToString() = String.Empty Then
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value = 0
                            End If
                            ' The price is parsed one of three ways. Text with neither marker is
                            ' rounded to two decimals. Text with the separator is split, and its
                            ' first part is used. Text containing the other marker has it removed
                            ' and is trimmed before conversion.
                            If Not DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value.ToString().Contains(StringDecoder.Decode(-413579079)) And Not DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value.ToString().Contains(StringDecoder.Decode(-413571897)) Then
                                ' Text with neither marker goes straight to CDbl, so non-numeric
                                ' text that lacks both markers throws here.
                                price = Math.Round(CDbl(DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                            ElseIf (DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing) And (DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197)) And (DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079)) And Not DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value.ToString().Contains(StringDecoder.Decode(-413571897)) Then
                                ' The separator case repeats the checks used in the other passes
                                ' and adds a test that the other marker is absent.
                                price = CDbl(Split(CStr(DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413579079))(0))
                            Else
                                ' Everything else, including text that holds both markers or
                                ' equals one of the excluded strings, has every -413571897 removed
                                ' and is trimmed before CDbl.
                                price = CDbl(Trim(Replace(CStr(DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413571897), String.Empty)))
                            End If
                            ' Any non-numeric factor cell falls back to 100, the value that
                            ' selects the price path in the main-table branch.
                            If IsNumeric(DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413579106)).Value) Then
                                factor = CDbl(DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413579106)).Value)
                            Else
                                factor = 100
                            End If
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574943)).Value = totalQuantity
                            ' The path choice and amounts follow the new-allocation pass, except
                            ' that this pass multiplies by price rather than by the price cell.
                            If factor = CDbl(StringDecoder.Decode(-413539851)) Then
                                ' For example, a total of 12 at a price of 1.5 gives 18 here, and
                                ' a divisor cell of 2 then gives 9.
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * price
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575011)).Value
                            Else
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575152)).Value = totalQuantity * factor / 100
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575153)).Value = DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575152)).Value / DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575011)).Value
                            End If
                            ' No quantity is added for the shown number, so the combined quantity
                            ' equals totalQuantity.
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575044)).Value = totalQuantity
                            If factor = CDbl(StringDecoder.Decode(-413539851)) Then
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575063)).Value = DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575152)).Value + DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575130)).Value
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575011)).Value
                            Else
                                ' No quantity is added for an appended chapter, so the combined
                                ' amount is totalQuantity * factor / 100 alone. For example, 12 *
                                ' 50 / 100 = 6.
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575063)).Value = totalQuantity * factor / 100
                                DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574266)).Value = DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575063)).Value / DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575011)).Value
                            End If
                            ' Each appended chapter gets its own summary row, with the same
                            ' markers and blank quantity cells as the summary rows built earlier.
                            DgvTariffa.Rows.Add()
                            lastRow += 1
                            ' The summary row for an appended chapter copies its fields from the
                            ' article row, not from the row above as the display branches do.
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413583929)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594343)).Value = StringDecoder.Decode(-413539841)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594343)).ToolTipText = StringDecoder.Decode(-413559175)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575853)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575830)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575830)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413576037)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576037)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594161)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594161)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413594357)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594357)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413576055)).Value = CallByName(CallByName(checkRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413576055)), StringDecoder.Decode(-413575889), CallType.Get)
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574943)).Value = String.Empty
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575044)).Value = String.Empty
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413575063)).Value = String.Empty
                            DgvTariffa.Rows(lastRow).Cells(StringDecoder.Decode(-413574266)).Value = String.Empty
                        End If
                    End If
                Next
            End If
            GridEditorForm.ErrorCount = 0
            ' The end marker is written again because the pass above may have appended rows. This
            ' puts the marker on the row that is now last.
            DgvTariffa.Rows(DgvTariffa.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).Value = StringDecoder.Decode(-413567241)
            DgvTariffa.Rows(DgvTariffa.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = StringDecoder.Decode(-413539864)
            ' The contract-manager flag is cleared as the string form of False, so the next load
            ' reads MainTable unless the flag is set again. This runs only when no exception
            ' occurred.
            AppContext.Istanziato.cvar_mVarGenerale.ModManagercontratti = CStr(False)
            ' Every column is made NotSortable because the rows only make sense in the order they
            ' were added: a chapter row, then its detail rows, then one summary row. Several steps
            ' also copy from the row at rowIndex - 1, which assumes that order. A user sort would
            ' break both.
            For Each column As Object In DgvTariffa.Columns
                ' A Let call through CallByName assigns the property named by -413540031 on each
                ' column.
                CallByName(column, StringDecoder.Decode(-413540031), CallType.Let, DataGridViewColumnSortMode.NotSortable)
            Next
        Catch ex As Exception
            ' Any exception ends up here after showing a message. The same text plus the form name
            ' is written to both logs, and rows added before the failure stay in the grid.
            MessageBox.Show(StringDecoder.Decode(-413539978))
            ' The log message is the message-box text followed by -413578877 and the form's Name,
            ' so each log entry shows which form raised it.
            Dim message As String = StringDecoder.Decode(-413539978) + StringDecoder.Decode(-413578877) + Me.Name
            ' The message goes to two logs: ActivationState.WriteLogEntry, and
            ' ErrorLogger.LogError with True as its second argument. An exception thrown inside
            ' either call is not caught here.
            ActivationState.WriteLogEntry(message)
            ErrorLogger.LogError(message, True)
        End Try
    End Sub
End Class
