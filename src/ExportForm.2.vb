' Fills a results grid when the form loads, using an item table read from an XML file and the rows
' of a source grid. The last table row gives the current entry number, Totcol. Source rows that
' pass a type filter are copied into the results grid from index 3 onward; rows 0 to 2 hold a
' labelled header, a grand-total row and a second label row. Rows of one type (heads) set a group
' key, and the rows of a second type (children) that follow them inherit it. Each child's amounts
' are looked up in the table for the current entry and summed over earlier entries. A final pass
' adds child amounts into each head row and adds head amounts into row 1.
Imports System
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Data.OleDb
Imports NCalc

Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps must run in this order. The copy loop assumes rows 0 to 2 already exist and starts
    ''' at index 3, and the totals pass must come last because it reads the amounts the copy loop
    ''' wrote.
    ''' </summary>
    Private Sub OnReportLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With no current path the XML is not read, and GridEditorForm.MainTable keeps the table
        ' it already held, so the rest of the handler works on that earlier table.
        If MainForm2.CurrentFilePath <> String.Empty Then
            ' The loaded table replaces the previous one; the handler reads it for Totcol, the
            ' code text box and the per-line amount lookups.
            GridEditorForm.MainTable = ActivationState.LoadItemsFromXml(MainForm2.CurrentFilePath)
        End If

        ' SUP carries the key of the most recent head row from one pass to the next. iii is the
        ' index the next appended results row will get. SUP1 holds the earlier-entry sum for the
        ' child row being handled.
        Dim iii, SUP, Totcol, si As Integer, SUP1 As Double
        Dim PrezzoO As Double
        Dim Perc As Double
        ' PartialCost to PartialCost7 collect the eight per-group sums for one head row. The eight
        ' names on the next line collect the same eight columns summed over all head rows, for row
        ' 1.
        Dim PartialCost, PartialCost1, PartialCost2, PartialCost3, PartialCost4, PartialCost5, PartialCost6, PartialCost7 As Double
        Dim PartialCo7, Partial14, Partial15, Partial16, Partial17, Partial18, Partial19, Partial20 As Double

        ' si is the table's row count, so the last row sits at si - 1.
        si = GridEditorForm.MainTable.Rows.Count

        ' An empty table ends the handler before any grid row is added, which leaves the results
        ' grid and both text boxes untouched.
        If si = 0 Then

            MsgBox(StringDecoder.Decode(-413574458), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))

            Exit Sub
        End If

        ' Totcol is read from the last table row only. Later comparisons treat it as the current
        ' entry: table rows equal to it give this entry's amount, and rows below it are earlier
        ' entries. CInt throws on DBNull or non-numeric text, which ends the handler.
        Totcol = CInt(GridEditorForm.MainTable.Rows(si - 1).Item(StringDecoder.Decode(-413593639)))
        ' The Integer is turned into text by implicit conversion. This needs Option Strict Off, as
        ' does the late binding on Object rows further down.
        GetRemarksTextBox().Text = Totcol
        ' The code text box shows data from the first table row, while Totcol comes from the last.
        GetCodeTextBox().Text = GridEditorForm.MainTable.Rows(0).Item(StringDecoder.Decode(-413593620))

        'Attivo editing datagridview
        GetResultsGrid().Left = 10
        GetResultsGrid().Enabled = True

        ' With no new-row placeholder, every grid row comes from an explicit Rows.Add. The fixed
        ' indexes 0 to 2 and iii therefore match the rows just added, and the For Each passes
        ' below never meet an uncommitted row.
        GetResultsGrid().AllowUserToAddRows = False

        ' Row 0 is a header row: most of its cells get empty strings, and four get decoded labels
        ' shown in bold.
        GetResultsGrid().Rows.Add()

        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413583929)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413583926)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574604)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574715)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413594119)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413594132)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574906)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413593750)).Value = StringDecoder.Decode(-413574619)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413584091)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574613)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574565)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574583)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574530)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574943)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575152)).Value = StringDecoder.Decode(-413574548)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575153)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413584056)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575130)).Value = StringDecoder.Decode(-413575777)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575079)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575044)).Value = String.Empty
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575063)).Value = StringDecoder.Decode(-413575796)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413574266)).Value = String.Empty
        ' Each of these bold cells gets its own new Font instance; the same pattern repeats for
        ' every bolded cell in the handler.
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413593750)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575152)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575130)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(0).Cells(StringDecoder.Decode(-413575063)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        ' The header row is read-only, so only data rows can be edited in the grid.
        GetResultsGrid().Rows(0).ReadOnly = True
        ' These back colours and formats are set per column, so they also reach every data row
        ' added later. A row's own default style takes precedence over the column's, which is why
        ' row 0 still shows beige in these columns.
        GetResultsGrid().Columns(StringDecoder.Decode(-413574943)).DefaultCellStyle.BackColor = Color.LightGray
        GetResultsGrid().Columns(StringDecoder.Decode(-413575152)).DefaultCellStyle.BackColor = Color.LightGray
        GetResultsGrid().Columns(StringDecoder.Decode(-413575153)).DefaultCellStyle.BackColor = Color.LightGray
        ' The same decoded format goes on the three columns that later receive amounts divided by
        ' PrezzoO.
        GetResultsGrid().Columns(StringDecoder.Decode(-413575153)).DefaultCellStyle.Format = StringDecoder.Decode(-413575757)
        GetResultsGrid().Columns(StringDecoder.Decode(-413575079)).DefaultCellStyle.Format = StringDecoder.Decode(-413575757)
        GetResultsGrid().Columns(StringDecoder.Decode(-413575044)).DefaultCellStyle.BackColor = Color.LightGray
        GetResultsGrid().Columns(StringDecoder.Decode(-413575063)).DefaultCellStyle.BackColor = Color.LightGray
        GetResultsGrid().Columns(StringDecoder.Decode(-413574266)).DefaultCellStyle.BackColor = Color.LightGray
        GetResultsGrid().Columns(StringDecoder.Decode(-413574266)).DefaultCellStyle.Format = StringDecoder.Decode(-413575757)
        GetResultsGrid().Rows(0).DefaultCellStyle.BackColor = Color.Beige

        ' Row 1 is left empty here; the totals pass writes the grand totals into it. Row 2 is a
        ' second label row.
        GetResultsGrid().Rows.Add()
        GetResultsGrid().Rows.Add()
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413583929)).Value = String.Empty
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413583926)).Value = String.Empty
        ' Row 2 carries Totcol, the same entry number shown in the remarks box, in the column
        ' where every data row also gets it.
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413593639)).Value = Totcol
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574604)).Value = StringDecoder.Decode(-413575750)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574715)).Value = StringDecoder.Decode(-413575721)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413594119)).Value = StringDecoder.Decode(-413575713)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413594132)).Value = StringDecoder.Decode(-413575742)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574906)).Value = StringDecoder.Decode(-413575682)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413593750)).Value = StringDecoder.Decode(-413575916)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413584124)).Value = StringDecoder.Decode(-413575930)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413584091)).Value = StringDecoder.Decode(-413575925)
        ' In these four cells the label is decoded from the same key as the column name, so each
        ' cell shows its own column name.
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574613)).Value = StringDecoder.Decode(-413574613)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574565)).Value = StringDecoder.Decode(-413574565)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574583)).Value = StringDecoder.Decode(-413574583)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574530)).Value = StringDecoder.Decode(-413574530)
        ' The next nine cells repeat one set of three labels: two already used in the cells above,
        ' then a third. Three column groups therefore carry the same captions.
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574943)).Value = StringDecoder.Decode(-413574583)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575152)).Value = StringDecoder.Decode(-413574530)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575153)).Value = StringDecoder.Decode(-413579079)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413584056)).Value = StringDecoder.Decode(-413574583)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575130)).Value = StringDecoder.Decode(-413574530)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575079)).Value = StringDecoder.Decode(-413579079)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575044)).Value = StringDecoder.Decode(-413574583)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575063)).Value = StringDecoder.Decode(-413574530)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574266)).Value = StringDecoder.Decode(-413579079)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413594119)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413594132)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574906)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413593750)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413584124)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413584091)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574613)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574565)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574583)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574530)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574943)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575152)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575153)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413584056)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575130)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575079)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575044)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575063)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574266)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
        ' Row 2 is read-only and beige like row 0.
        GetResultsGrid().Rows(2).ReadOnly = True
        GetResultsGrid().Rows(2).DefaultCellStyle.BackColor = Color.Beige
        ' Per-cell styles take precedence over the row's beige default, so the column grey is
        ' reapplied cell by cell here; without it row 2 would show beige in these columns.
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574943)).Style.BackColor = Color.LightGray
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575152)).Style.BackColor = Color.LightGray
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575153)).Style.BackColor = Color.LightGray
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575044)).Style.BackColor = Color.LightGray
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413575063)).Style.BackColor = Color.LightGray
        GetResultsGrid().Rows(2).Cells(StringDecoder.Decode(-413574266)).Style.BackColor = Color.LightGray

        ' Data rows start after the three fixed rows. iii is raised only when a row is appended,
        ' so it always equals the index of the newest row.
        iii = 3
        PrezzoO = 0
        Perc = 0

        ' Each source row is late bound as Object. Its cell values are compared with the decoded
        ' strings through Visual Basic string comparison, in which a Nothing value counts as an
        ' empty string.
        For Each row As Object In AppContext.GetForms().GetSourceForm().GetSourceGrid().Rows

            ' A source row whose type cell matches this value is skipped entirely, including the
            ' SUP1 reset at the end of the pass.
            If row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413575750) Then

                ' Two more type values are dropped here. Rows of any other type are appended, even
                ' when they are neither heads nor children.
                If row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413575853) AndAlso row.Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413575869) Then

                    ' Appends one row to the results grid; its cells are then filled by column
                    ' name from the source row.
                    GetResultsGrid().Rows.Add(AppContext.GetForms().GetSourceForm().GetSourceGrid().Rows)
                    ' Every appended row is stamped with Totcol.
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413593639)).Value = Totcol

                    ' A head row sets the group key: its key column is copied from the source, its
                    ' sub key is cleared, and SUP remembers the key for the child rows that
                    ' follow.
                    If row.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                        GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583929)).Value = row.Cells(StringDecoder.Decode(-413575812)).Value
                        GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583926)).Value = String.Empty
                        ' SUP stays set across passes until the next head row. A child row met
                        ' before any head row gets 0, the Integer default.
                        SUP = CInt(row.Cells(StringDecoder.Decode(-413575812)).Value)
                    ElseIf row.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                        ' A child row takes SUP as its group key and keeps its own source value as
                        ' sub key, so the pair identifies it in the table lookup below. Rows of
                        ' other types leave both key cells unset.
                        GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583929)).Value = SUP
                        GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583926)).Value = row.Cells(StringDecoder.Decode(-413575812)).Value
                    End If

                    ' These fourteen columns are copied unchanged. PrezzoO is later read from one
                    ' of them, but the eight amount cells computed below are not among them.
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413594229)).Value = row.Cells(StringDecoder.Decode(-413594229)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413594119)).Value = row.Cells(StringDecoder.Decode(-413594119)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413593750)).Value = row.Cells(StringDecoder.Decode(-413593750)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575830)).Value = row.Cells(StringDecoder.Decode(-413575830)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413576037)).Value = row.Cells(StringDecoder.Decode(-413576037)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413594161)).Value = row.Cells(StringDecoder.Decode(-413594161)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413594357)).Value = row.Cells(StringDecoder.Decode(-413594357)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584124)).Value = row.Cells(StringDecoder.Decode(-413584124)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584091)).Value = row.Cells(StringDecoder.Decode(-413584091)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413574613)).Value = row.Cells(StringDecoder.Decode(-413574613)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413574565)).Value = row.Cells(StringDecoder.Decode(-413574565)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413574583)).Value = row.Cells(StringDecoder.Decode(-413574583)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413574530)).Value = row.Cells(StringDecoder.Decode(-413574530)).Value
                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413576055)).Value = row.Cells(StringDecoder.Decode(-413576055)).Value

                    ' Only child rows get amounts here. Head rows receive theirs in the totals
                    ' pass, and rows of other types get none.
                    If row.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                        GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583929)).Value = SUP
                        GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583926)).Value = row.Cells(StringDecoder.Decode(-413575812)).Value

                        ' This check runs before the amounts below are computed, so they use the
                        ' replaced value.
                        If GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413576004) Then
                            ' Only an exact match with the decoded text is replaced. Any other
                            ' value stays as it is and serves directly as the multiplier.
                            GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584025)).Value = 1
                        End If

                        ' The scan looks for table rows of the current entry whose key pair equals
                        ' this child row's.
                        If GridEditorForm.MainTable.Rows.Count <> 0 Then
                            For Each row1 As Object In GridEditorForm.MainTable.Rows
                                ' The two key comparisons are joined with And, so both run even
                                ' when the first is false. When several table rows match, each
                                ' overwrites the cells and the last one wins. With no match, the
                                ' row's amount cells stay unset.
                                If row1(StringDecoder.Decode(-413593639)) = Totcol AndAlso (GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583929)).Value = row1(StringDecoder.Decode(-413583929)) And GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583926)).Value = row1(StringDecoder.Decode(-413583926))) Then

                                    ' Perc is the current entry's amount for this line, and it is
                                    ' shown in the column of the same name. PrezzoO is the value
                                    ' copied from the source row, not from the table.
                                    Perc = CDbl(row1(StringDecoder.Decode(-413584056)))
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584056)).Value = Perc
                                    PrezzoO = CDbl(GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584124)).Value)

                                    ' SUP1 sums the same line's quantities from all earlier
                                    ' entries. The sum is held as a Double, so fractional
                                    ' quantities are kept at each step.
                                    SUP1 = 0
                                    ' Scans the whole table again for the same key pair, this time
                                    ' counting only rows whose entry number is strictly below
                                    ' Totcol, so the current entry is never counted twice.
                                    For Each row2 As Object In GridEditorForm.MainTable.Rows
                                        If row2(StringDecoder.Decode(-413593639)) < Totcol AndAlso (GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583929)).Value = row2(StringDecoder.Decode(-413583929)) And GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413583926)).Value = row2(StringDecoder.Decode(-413583926))) Then
                                            ' Example: if entries 1 and 2 hold 3 and 4 for this
                                            ' key pair and Totcol is 3, SUP1 ends at 7. A row for
                                            ' entry 3 is excluded by the strict less-than.
                                            SUP1 = CDbl(row2(StringDecoder.Decode(-413584056)) + SUP1)
                                        End If
                                    Next

                                    ' Eight cells follow from Perc, SUP1, PrezzoO and the
                                    ' multiplier cell. Example with Perc 2, SUP1 3, multiplier 10
                                    ' and PrezzoO 4: this cell gets 20, and the next seven get
                                    ' 0.5, 5, 50, 1.25, 3, 30 and 0.75.
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575130)).Value = Perc * GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584025)).Value
                                    ' Both operands are Doubles, so a PrezzoO of 0 gives Infinity,
                                    ' or NaN when Perc is also 0, rather than an exception.
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575079)).Value = Perc / PrezzoO
                                    ' Perc + SUP1 is the running total through the current entry;
                                    ' the next two cells scale it by the multiplier and divide it
                                    ' by PrezzoO.
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575044)).Value = Perc + SUP1
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575063)).Value = (Perc + SUP1) * GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584025)).Value
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413574266)).Value = (Perc + SUP1) / PrezzoO
                                    ' The last three cells repeat that pattern for earlier entries
                                    ' alone: the sum itself, the sum times the multiplier, and the
                                    ' sum per PrezzoO.
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413574943)).Value = SUP1
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575152)).Value = SUP1 * GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413584025)).Value
                                    GetResultsGrid().Rows(iii).Cells(StringDecoder.Decode(-413575153)).Value = SUP1 / PrezzoO
                                End If
                            Next
                        End If

                    End If

                    ' Raised only for appended rows, keeping iii aligned with the grid's row
                    ' count.
                    iii = iii + 1
                End If

                ' Reset for the next source row. It also runs for rows dropped by the second
                ' filter, but not for those dropped by the first.
                SUP1 = 0
            End If
        Next

        ' Second pass over the results grid: each head row gets its children's sums, then row 1
        ' gets the sum over all head rows. Every row is visited, including rows 0 to 2, but only
        ' rows whose type cell matches the head value do any work.
        For Each row3 As Object In GetResultsGrid().Rows

            ' Reset on every row, so each head row starts its eight sums at 0.
            PartialCost = 0
            PartialCost1 = 0
            PartialCost2 = 0
            PartialCost3 = 0
            PartialCost4 = 0
            PartialCost5 = 0
            PartialCost6 = 0
            PartialCost7 = 0

            If row3.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then

                ' SUP is reused here as the key of the head row being summed. CInt needs a numeric
                ' key cell.
                SUP = CInt(row3.Cells(StringDecoder.Decode(-413583929)).Value)

                ' On head rows, the eight summed columns are shown in bold.
                row3.Cells(StringDecoder.Decode(-413584037)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413575011)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413574943)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413575152)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413584056)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413575130)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413575044)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                row3.Cells(StringDecoder.Decode(-413575063)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)

                ' Inner scan of all rows for children that carry this group key. Because every
                ' head row rescans the whole grid, the cost grows with the square of the row
                ' count.
                For Each row4 As Object In GetResultsGrid().Rows
                    If row4.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) AndAlso row4.Cells(StringDecoder.Decode(-413583929)).Value = SUP Then

                        ' Missing values are written back as 0, so blank child cells show 0
                        ' afterwards. Only this first column also turns an empty string into 0;
                        ' the other seven test for Nothing alone.
                        If row4.Cells(StringDecoder.Decode(-413584037)).Value Is Nothing OrElse row4.Cells(StringDecoder.Decode(-413584037)).Value.ToString = String.Empty Then
                            row4.Cells(StringDecoder.Decode(-413584037)).Value = 0
                        End If
                        ' The cell value and the running sum are added late bound first, and the
                        ' result is then converted with CDbl.
                        PartialCost = CDbl(row4.Cells(StringDecoder.Decode(-413584037)).Value + PartialCost)

                        If row4.Cells(StringDecoder.Decode(-413575011)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413575011)).Value = 0
                        End If
                        PartialCost1 = CDbl(row4.Cells(StringDecoder.Decode(-413575011)).Value + PartialCost1)

                        If row4.Cells(StringDecoder.Decode(-413574943)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413574943)).Value = 0
                        End If
                        PartialCost2 = CDbl(row4.Cells(StringDecoder.Decode(-413574943)).Value + PartialCost2)

                        If row4.Cells(StringDecoder.Decode(-413575152)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413575152)).Value = 0
                        End If
                        PartialCost3 = CDbl(row4.Cells(StringDecoder.Decode(-413575152)).Value + PartialCost3)

                        If row4.Cells(StringDecoder.Decode(-413584056)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413584056)).Value = 0
                        End If
                        PartialCost4 = CDbl(row4.Cells(StringDecoder.Decode(-413584056)).Value + PartialCost4)

                        If row4.Cells(StringDecoder.Decode(-413575130)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413575130)).Value = 0
                        End If
                        PartialCost5 = CDbl(row4.Cells(StringDecoder.Decode(-413575130)).Value + PartialCost5)

                        If row4.Cells(StringDecoder.Decode(-413575044)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413575044)).Value = 0
                        End If
                        PartialCost6 = CDbl(row4.Cells(StringDecoder.Decode(-413575044)).Value + PartialCost6)

                        If row4.Cells(StringDecoder.Decode(-413575063)).Value Is Nothing Then
                            row4.Cells(StringDecoder.Decode(-413575063)).Value = 0
                        End If
                        PartialCost7 = CDbl(row4.Cells(StringDecoder.Decode(-413575063)).Value + PartialCost7)
                    End If
                Next

                ' The key cell was just read into SUP, so this holds whenever that cell holds a
                ' whole number. A fractional key rounded by CInt would not match, and then no sums
                ' are written.
                If row3.Cells(StringDecoder.Decode(-413583929)).Value = SUP Then
                    row3.Cells(StringDecoder.Decode(-413584037)).Value = PartialCost
                    row3.Cells(StringDecoder.Decode(-413575011)).Value = PartialCost1
                    row3.Cells(StringDecoder.Decode(-413574943)).Value = PartialCost2
                    row3.Cells(StringDecoder.Decode(-413575152)).Value = PartialCost3
                    row3.Cells(StringDecoder.Decode(-413584056)).Value = PartialCost4
                    row3.Cells(StringDecoder.Decode(-413575130)).Value = PartialCost5
                    row3.Cells(StringDecoder.Decode(-413575044)).Value = PartialCost6
                    row3.Cells(StringDecoder.Decode(-413575063)).Value = PartialCost7
                End If

                ' Grand totals are recomputed from scratch inside the loop over head rows, so row
                ' 1 is rewritten after every head row, and only the pass after the last head row
                ' sees every group summed. Example: with two groups whose children sum to 5 and 7,
                ' row 1 shows 5 after the first head if the second head's cell is still empty (it
                ' counts as 0), and 12 after the second.
                PartialCo7 = 0
                Partial14 = 0
                Partial15 = 0
                Partial16 = 0
                Partial17 = 0
                Partial18 = 0
                Partial19 = 0
                Partial20 = 0

                ' Sums over head rows only, so child amounts already folded into their heads are
                ' not counted a second time.
                For Each row5 As Object In GetResultsGrid().Rows
                    If row5.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then

                        ' Here the first two columns treat an empty string as 0; the other six
                        ' test for Nothing alone.
                        If row5.Cells(StringDecoder.Decode(-413584037)).Value Is Nothing OrElse row5.Cells(StringDecoder.Decode(-413584037)).Value.ToString = String.Empty Then
                            row5.Cells(StringDecoder.Decode(-413584037)).Value = 0
                        End If
                        PartialCo7 = CDbl(row5.Cells(StringDecoder.Decode(-413584037)).Value + PartialCo7)

                        If row5.Cells(StringDecoder.Decode(-413575011)).Value Is Nothing OrElse row5.Cells(StringDecoder.Decode(-413575011)).Value.ToString = String.Empty Then
                            row5.Cells(StringDecoder.Decode(-413575011)).Value = 0
                        End If
                        Partial14 = CDbl(row5.Cells(StringDecoder.Decode(-413575011)).Value + Partial14)

                        If row5.Cells(StringDecoder.Decode(-413574943)).Value Is Nothing Then
                            row5.Cells(StringDecoder.Decode(-413574943)).Value = 0
                        End If
                        Partial15 = CDbl(row5.Cells(StringDecoder.Decode(-413574943)).Value + Partial15)

                        If row5.Cells(StringDecoder.Decode(-413575152)).Value Is Nothing Then
                            row5.Cells(StringDecoder.Decode(-413575152)).Value = 0
                        End If
                        Partial16 = CDbl(row5.Cells(StringDecoder.Decode(-413575152)).Value + Partial16)

                        If row5.Cells(StringDecoder.Decode(-413584056)).Value Is Nothing Then
                            row5.Cells(StringDecoder.Decode(-413584056)).Value = 0
                        End If
                        Partial17 = CDbl(row5.Cells(StringDecoder.Decode(-413584056)).Value + Partial17)

                        If row5.Cells(StringDecoder.Decode(-413575130)).Value Is Nothing Then
                            row5.Cells(StringDecoder.Decode(-413575130)).Value = 0
                        End If
                        Partial18 = CDbl(row5.Cells(StringDecoder.Decode(-413575130)).Value + Partial18)

                        If row5.Cells(StringDecoder.Decode(-413575044)).Value Is Nothing Then
                            row5.Cells(StringDecoder.Decode(-413575044)).Value = 0
                        End If
                        Partial19 = CDbl(row5.Cells(StringDecoder.Decode(-413575044)).Value + Partial19)

                        If row5.Cells(StringDecoder.Decode(-413575063)).Value Is Nothing Then
                            row5.Cells(StringDecoder.Decode(-413575063)).Value = 0
                        End If
                        Partial20 = CDbl(row5.Cells(StringDecoder.Decode(-413575063)).Value + Partial20)
                    End If
                Next

                ' Row 1 receives the totals, and this handler never sets its type cell.
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584037)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575011)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413574943)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575152)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584056)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575130)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575044)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575063)).Style.Font = New Font(StringDecoder.Decode(-413584871), 8.0F, FontStyle.Bold)
                ' These writes happen only inside the head-row branch, so a grid without head rows
                ' leaves row 1 empty.
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584037)).Value = PartialCo7
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575011)).Value = Partial14
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413574943)).Value = Partial15
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575152)).Value = Partial16
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413584056)).Value = Partial17
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575130)).Value = Partial18
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575044)).Value = Partial19
                GetResultsGrid().Rows(1).Cells(StringDecoder.Decode(-413575063)).Value = Partial20
            End If
        Next

    End Sub

End Class
