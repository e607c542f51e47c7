' Main menu that opens the program's working forms through one shared options window. On load it
' enables groups of buttons according to the data and flags held by ListForm, GridEditorForm and
' MainForm2. Each click handler may record a fixed title code in _currentTitle and/or a view name
' in _currentView, then stores its target form in _childForm. It shows OptionsForm (AltOptionsForm
' for the organization button) with that form as owner, and then switches OptionsForm panels on or
' off. Several handlers then fill OptionsForm's ColumnCombo, date combos or ItemsList from
' GridEditorForm's MainTable, ArchiveTable or ChangeTable; handlers that set no title or view
' leave the earlier value in place.
Partial Public NotInheritable Class MainMenuForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts as a new, unshown Form; the click handlers overwrite it with their target form and
    ''' pass it as the owner to Show.
    ''' </summary>
    Public _childForm As New System.Windows.Forms.Form
    ''' <summary>
    ''' Shared, so one value is visible to every instance and to other forms; the handlers from
    ''' OpenSummaryView through OpenAccounting set it before calling Show, so it is already in place
    ''' when OptionsForm loads, and the later handlers leave it unchanged.
    ''' </summary>
    Public Shared _currentTitle As String = String.Empty
    Public Shared _spareTextB As String = String.Empty
    Public Shared _spareTextC As String = String.Empty
    Public Shared _spareTextD As String = String.Empty
    Public Shared _spareTextE As String = String.Empty
    Public Shared _spareTextF As String = String.Empty
    ''' <summary>
    ''' Set only by OpenAccounting, OpenAuthorizedList, OpenPrintEstimates, OpenLinked and
    ''' OpenPrintPriceList, each to its own name, before the options window is shown; it has no
    ''' initializer, so it is Nothing until one of them runs.
    ''' </summary>
    Public Shared _currentView As String

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Runs when the menu loads. Every block here only sets Enabled to True, so a button whose
    ''' condition is false keeps whatever state it had before this handler.
    ''' </summary>
    Private Sub MainMenuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any row in ListForm's grid enables the nine element, price and estimate buttons,
        ' FirstButton among them.
        If AppContext.Forms.ListForm.ItemsGrid.RowCount > 0 Then
            Me.NewCompoundElementButton.Enabled = True
            Me.CoefficientsButton.Enabled = True
            Me.PriceAnalysisButton.Enabled = True
            Me.OpenPriceListButton.Enabled = True
            Me.NewSimpleElementButton.Enabled = True
            Me.EstimateButton.Enabled = True
            Me.ElementListButton.Enabled = True
            Me.FirstButton.Enabled = True
            Me.ElementOrganizationButton.Enabled = True
        End If

        ' The five buttons whose handlers read GridEditorForm.MainTable for columns and dates are
        ' tied to this filter flag, not to the table's row count.
        If GridEditorForm.IsFilterActive Then
            Me.AccountingButton.Enabled = True
            Me.AuthorizedListButton.Enabled = True
            Me.LinkedButton.Enabled = True
            Me.PrintPriceListButton.Enabled = True
            Me.PrintEstimatesButton.Enabled = True
        End If

        ' OrganizationButton depends on rows in MainForm2.MainTable; its handler shows
        ' AltOptionsForm.
        If MainForm2.MainTable.Rows.Count > 0 Then Me.OrganizationButton.Enabled = True

        ' EditPriceListButton alone follows the printing flag.
        If GridEditorForm.IsPrinting Then
            Me.EditPriceListButton.Enabled = True
        End If

        If GridEditorForm.IsSaveEnabled Then Me.SafetyButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Public, unlike the other handlers, so other code can call it directly; it ignores sender and
    ''' e. It sets the title code, makes SummaryForm the owner, shows and activates OptionsForm,
    ''' then hides the header, list, filter and period controls so that nothing an earlier handler
    ''' turned on, such as OpenSafety's list, stays visible.
    ''' </summary>
    Public Sub OpenSummaryView(ByVal sender As Object, ByVal e As EventArgs) Handles FirstButton.Click
        _currentTitle = "O10085O000"
        Me._childForm = AppContext.Forms.SummaryForm
        ' The visibility changes come after Show and Activate, so they apply after any setup
        ' OptionsForm does when it is first shown.
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    ''' <summary>
    ''' Same sequence as OpenSummaryView, with its own title code and ElementListForm as owner.
    ''' </summary>
    Private Sub OpenElementList(ByVal sender As Object, ByVal e As EventArgs) Handles ElementListButton.Click
        _currentTitle = "O10085O001"
        Me._childForm = AppContext.Forms.ElementListForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    Private Sub OpenElementOrganization(ByVal sender As Object, ByVal e As EventArgs) Handles ElementOrganizationButton.Click
        _currentTitle = "O10085O010"
        Me._childForm = AppContext.Forms.ElementOrganizationForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
        ' Of the handlers with this plain layout, only this one also hides ExtraPanel; the others
        ' leave it as the previous handler set it.
        AppContext.Forms.OptionsForm.ExtraPanel.Visible = False

    End Sub


    ''' <summary>
    ''' Same plain layout, with PriceListForm as owner.
    ''' </summary>
    Private Sub OpenPriceList(ByVal sender As Object, ByVal e As EventArgs) Handles OpenPriceListButton.Click
        _currentTitle = "O10085O011"
        Me._childForm = AppContext.Forms.PriceListForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    ''' <summary>
    ''' Same plain layout, with NewSimpleElementForm as owner.
    ''' </summary>
    Private Sub OpenNewSimpleElement(ByVal sender As Object, ByVal e As EventArgs) Handles NewSimpleElementButton.Click
        _currentTitle = "O10085O100"
        Me._childForm = AppContext.Forms.NewSimpleElementForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    ''' <summary>
    ''' Same plain layout, with NewCompoundElementForm as owner.
    ''' </summary>
    Private Sub OpenNewCompoundElement(ByVal sender As Object, ByVal e As EventArgs) Handles NewCompoundElementButton.Click
        _currentTitle = "O10085O101"
        Me._childForm = AppContext.Forms.NewCompoundElementForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    ''' <summary>
    ''' Same plain layout, with CoefficientsForm as owner.
    ''' </summary>
    Private Sub OpenCoefficients(ByVal sender As Object, ByVal e As EventArgs) Handles CoefficientsButton.Click
        _currentTitle = "O10085O110"
        Me._childForm = AppContext.Forms.CoefficientsForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub


    ''' <summary>
    ''' Same plain layout, with PriceAnalysisForm as owner.
    ''' </summary>
    Private Sub OpenPriceAnalysis(ByVal sender As Object, ByVal e As EventArgs) Handles PriceAnalysisButton.Click
        _currentTitle = "O10085O111"
        Me._childForm = AppContext.Forms.PriceAnalysisForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    ''' <summary>
    ''' Same plain layout, with EstimateForm as owner; its title code has one more character than
    ''' the others.
    ''' </summary>
    Private Sub OpenEstimate(ByVal sender As Object, ByVal e As EventArgs) Handles EstimateButton.Click
        _currentTitle = "O10085O1000"
        Me._childForm = AppContext.Forms.EstimateForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False

    End Sub

    ''' <summary>
    ''' Sets both a title code and a view name, then shows a period layout: every tool, option,
    ''' header and list panel is hidden and PeriodPanel is shown. ColumnCombo and the two date
    ''' combos are then refilled from GridEditorForm.MainTable, while the date combos themselves
    ''' stay hidden.
    ''' </summary>
    Private Sub OpenAccounting(ByVal sender As Object, ByVal e As EventArgs) Handles AccountingButton.Click

        _currentTitle = "O10085O1001"
        _currentView = "LegendaC"
        Me._childForm = AppContext.Forms.AccountingForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.ToolPanel1.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel2.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel3.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel4.Visible = False
        AppContext.Forms.OptionsForm.ExtraPanel.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel1.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel2.Visible = False
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = True
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False

        ' The last row of MainTable supplies the column count; an empty MainTable gives none.
        Dim lastColumn As Integer = If(GridEditorForm.MainTable.Rows.Count > 0, CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639))), 0)

        ' Cleared unconditionally before refilling, so an empty MainTable leaves ColumnCombo empty
        ' rather than keeping items from an earlier handler.
        AppContext.Forms.OptionsForm.ColumnCombo.Items.Clear()
        ' Holds the date of the last added row; it starts at Date's default value, so the first
        ' row is added unless its date equals that default.
        Dim SemiperimetriVecchi As Date
        ' One entry per column, the decoded prefix followed by the number: a last-row value of 3
        ' gives three entries ending in 1, 2 and 3, and a value of 0 or less adds none.
        For i As Integer = 1 To lastColumn
            AppContext.Forms.OptionsForm.ColumnCombo.Items.Add(StringDecoder.Decode(-413538728) & CStr(i))
        Next
        AppContext.Forms.OptionsForm.FromDateCombo.Items.Clear()
        AppContext.Forms.OptionsForm.ToDateCombo.Items.Clear()
        ' Each date combo gets an empty-string entry at index 0, so the dates start at index 1.
        AppContext.Forms.OptionsForm.FromDateCombo.Items.Add(String.Empty)
        AppContext.Forms.OptionsForm.ToDateCombo.Items.Add(String.Empty)
        ' Only consecutive repeats are skipped, because each row is compared with the previous
        ' added date rather than with the whole list: rows dated A, A, B, A give the entries A, B,
        ' A after the blank.
        For Each row As Object In GridEditorForm.MainTable.Rows
            If row((StringDecoder.Decode(-413593620))) <> SemiperimetriVecchi Then
                AppContext.Forms.OptionsForm.FromDateCombo.Items.Add(row((StringDecoder.Decode(-413593620))))
                AppContext.Forms.OptionsForm.ToDateCombo.Items.Add(row((StringDecoder.Decode(-413593620))))
                SemiperimetriVecchi = row((StringDecoder.Decode(-413593620)))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows OrganizationForm's window through AltOptionsForm and leaves both _currentTitle and
    ''' _currentView unchanged.
    ''' </summary>
    Private Sub OpenOrganization(ByVal sender As Object, ByVal e As EventArgs) Handles OrganizationButton.Click
        Me._childForm = AppContext.Forms.OrganizationForm
        AppContext.Forms.AltOptionsForm.Show(Me._childForm)
        AppContext.Forms.AltOptionsForm.Activate()
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
    End Sub

    ''' <summary>
    ''' SafetyChoiceForm is shown and at once hidden; its option buttons are read below while it
    ''' stays out of view, and it is closed only after the list has been filled.
    ''' </summary>
    Private Sub OpenSafety(ByVal sender As Object, ByVal e As EventArgs) Handles SafetyButton.Click
        AppContext.Forms.SafetyChoiceForm.Show()

        AppContext.Forms.SafetyChoiceForm.Visible = False


        ' With no archive rows, a message box appears and the handler returns before any window is
        ' changed or the choice form is closed.
        If GridEditorForm.ArchiveTable.Rows.Count = 0 Then
            MsgBox(StringDecoder.Decode(-413540391), , StringDecoder.Decode(-413574431))
            Exit Sub
        End If


        ' FirstOption selects FirstSafetyForm and SecondOption selects SecondSafetyForm; if
        ' neither is checked, _childForm keeps its earlier value and that form becomes the owner.
        If AppContext.Forms.SafetyChoiceForm.FirstOption.Checked Then
            Me._childForm = AppContext.Forms.FirstSafetyForm
        Else
            If AppContext.Forms.SafetyChoiceForm.SecondOption.Checked Then
                Me._childForm = AppContext.Forms.SecondSafetyForm
            End If
        End If
        AppContext.Forms.OptionsForm.Show(Me._childForm)

        ' ItemsList is rebuilt from scratch, with one line per archive row in table order; each
        ' line joins two fields of the row with decoded text before and between them.
        AppContext.Forms.OptionsForm.ItemsList.Items.Clear()
        For Each riga As DataRow In GridEditorForm.ArchiveTable.Rows
            AppContext.Forms.OptionsForm.ItemsList.Items.Add(StringDecoder.Decode(-413540591) & riga(StringDecoder.Decode(-413581489)) & StringDecoder.Decode(-413651134) & riga(StringDecoder.Decode(-413581445)))
        Next

        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        ' This is the list layout: the label and ItemsList are shown, while the header, filter,
        ' period, option panels and date combos are hidden.
        AppContext.Forms.OptionsForm.ListLabel.Visible = True
        AppContext.Forms.OptionsForm.ItemsList.Visible = True
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel1.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel2.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False

        ' Closes the hidden choice form now that its selection has been used.
        AppContext.Forms.SafetyChoiceForm.Close()

    End Sub

    ''' <summary>
    ''' Builds a map from column number to one character taken from ChangeTable, then lists it in
    ''' OptionsForm; ActivationState.GetCount gives how many columns to look for.
    ''' </summary>
    Private Sub OpenEditPriceList(ByVal sender As Object, ByVal e As EventArgs) Handles EditPriceListButton.Click
        Dim columnCount As Integer = ActivationState.GetCount()
        Dim columnNames As New Dictionary(Of Integer, String)

        ' Every ChangeTable row is scanned for each column from 1 to the count, so the work grows
        ' as count times rows. Because of the ContainsKey check, the first matching row for a
        ' column wins. Example: a count of 3 with rows (1,"Alpha"), (3,"Gamma"), (1,"Beta") gives
        ' {1:"A", 3:"G"}, and column 2 gets no entry.
        For colonna As Integer = 1 To columnCount
            For Each row As Object In GridEditorForm.ChangeTable.Rows
                If row(StringDecoder.Decode(-413568228)) = colonna Then
                    If Not columnNames.ContainsKey(colonna) Then
                        ' ToString()(0) takes the first character of the field's text, which is
                        ' stored as a one-character String.
                        columnNames.Add(colonna, row((StringDecoder.Decode(-413561197))).ToString()(0))
                    End If
                End If
            Next
        Next

        ' The zero check comes after the scan; with a count of 0 the loops run no iterations, so
        ' only the message appears and no window opens.
        If columnCount = 0 Then
            MsgBox(StringDecoder.Decode(-413651306), , StringDecoder.Decode(-413574431))
            Exit Sub
        End If
        Me._childForm = AppContext.Forms.EditPriceListForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.ItemsList.Items.Clear()
        ' One line per mapped column, built from the column number and its character with decoded
        ' text around them; columns with no matching ChangeTable row produce no line.
        For Each key As Integer In columnNames.Keys
            AppContext.Forms.OptionsForm.ItemsList.Items.Add(StringDecoder.Decode(-413651235) & key.ToString() & StringDecoder.Decode(-413540596) & columnNames(key))
        Next

        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = True
        AppContext.Forms.OptionsForm.ItemsList.Visible = True
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = False
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False

    End Sub

    ''' <summary>
    ''' Same period layout and combo filling as OpenAccounting, but it sets only _currentView,
    ''' leaving _currentTitle as it was, and it also hides GroupPanel.
    ''' </summary>
    Private Sub OpenAuthorizedList(ByVal sender As Object, ByVal e As EventArgs) Handles AuthorizedListButton.Click
        _currentView = "SemiperimetroC"
        Me._childForm = AppContext.Forms.AuthorizedListForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.ToolPanel1.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel2.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel3.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel4.Visible = False
        AppContext.Forms.OptionsForm.ExtraPanel.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel1.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel2.Visible = False
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = True
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
        AppContext.Forms.OptionsForm.GroupPanel.Visible = False

        ' The last row of MainTable supplies the column count; an empty MainTable gives none.
        Dim lastColumn As Integer = If(GridEditorForm.MainTable.Rows.Count > 0, CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639))), 0)

        ' As in OpenAccounting, clearing happens every time, and the date lists drop only
        ' consecutive repeated dates.
        AppContext.Forms.OptionsForm.ColumnCombo.Items.Clear()
        Dim SemiperimetriVecchi As Date
        For i As Integer = 1 To lastColumn
            AppContext.Forms.OptionsForm.ColumnCombo.Items.Add(StringDecoder.Decode(-413538728) & CStr(i))
        Next
        AppContext.Forms.OptionsForm.FromDateCombo.Items.Clear()
        AppContext.Forms.OptionsForm.ToDateCombo.Items.Clear()
        AppContext.Forms.OptionsForm.FromDateCombo.Items.Add(String.Empty)
        AppContext.Forms.OptionsForm.ToDateCombo.Items.Add(String.Empty)
        For Each row As Object In GridEditorForm.MainTable.Rows
            If row(StringDecoder.Decode(-413593620)) <> SemiperimetriVecchi Then
                AppContext.Forms.OptionsForm.FromDateCombo.Items.Add(row(StringDecoder.Decode(-413593620)))
                AppContext.Forms.OptionsForm.ToDateCombo.Items.Add(row(StringDecoder.Decode(-413593620)))
                SemiperimetriVecchi = row(StringDecoder.Decode(-413593620))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Period layout with ColumnCombo shown and the three detail panels hidden. Only ColumnCombo is
    ''' refilled; the date combos are neither cleared nor filled here, so they keep any entries an
    ''' earlier handler added.
    ''' </summary>
    Private Sub OpenPrintEstimates(ByVal sender As Object, ByVal e As EventArgs) Handles PrintEstimatesButton.Click
        _currentView = "SemiperimetroForatoC"
        Me._childForm = AppContext.Forms.PrintEstimatesForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.ToolPanel1.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel2.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel3.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel4.Visible = False
        AppContext.Forms.OptionsForm.ExtraPanel.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel1.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel2.Visible = False
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel1.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel2.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel3.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.ColumnCombo.Visible = True
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = True
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.GroupPanel.Visible = False

        ' Clearing sits inside this row check, so an empty MainTable leaves ColumnCombo with
        ' whatever items an earlier handler put there, unlike OpenAccounting.
        If GridEditorForm.MainTable.Rows.Count > 0 Then
            ' The row check above ensures a last row exists, so the count is read from it directly
            ' without the If guard used in OpenAccounting.
            Dim lastColumn As Integer = CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639)))

            AppContext.Forms.OptionsForm.ColumnCombo.Items.Clear()

            For i As Integer = 1 To lastColumn
                AppContext.Forms.OptionsForm.ColumnCombo.Items.Add(StringDecoder.Decode(-413538728) & CStr(i))
            Next


        End If

    End Sub


    ''' <summary>
    ''' Same layout and ColumnCombo logic as OpenPrintEstimates; only the view name and the
    ''' LinkedForm owner differ.
    ''' </summary>
    Private Sub OpenLinked(ByVal sender As Object, ByVal e As EventArgs) Handles LinkedButton.Click
        _currentView = "PavPerimetriC"

        Me._childForm = AppContext.Forms.LinkedForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.ToolPanel1.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel2.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel3.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel4.Visible = False
        AppContext.Forms.OptionsForm.ExtraPanel.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel1.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel2.Visible = False
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel1.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel2.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel3.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.ColumnCombo.Visible = True
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = True
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.GroupPanel.Visible = False
        ' As in OpenPrintEstimates, with no MainTable rows ColumnCombo is left exactly as it was.
        If GridEditorForm.MainTable.Rows.Count > 0 Then
            Dim lastColumn As Integer = CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639)))

            AppContext.Forms.OptionsForm.ColumnCombo.Items.Clear()

            For i As Integer = 1 To lastColumn
                AppContext.Forms.OptionsForm.ColumnCombo.Items.Add(StringDecoder.Decode(-413538728) & CStr(i))
            Next


        End If
    End Sub


    ''' <summary>
    ''' Same layout and ColumnCombo logic as OpenPrintEstimates, with its own view name and
    ''' PrintPriceListForm as owner.
    ''' </summary>
    Private Sub OpenPrintPriceList(ByVal sender As Object, ByVal e As EventArgs) Handles PrintPriceListButton.Click
        _currentView = "SemiperimetroConputiC"

        Me._childForm = AppContext.Forms.PrintPriceListForm
        AppContext.Forms.OptionsForm.Show(Me._childForm)
        AppContext.Forms.OptionsForm.Activate()
        AppContext.Forms.OptionsForm.ToolPanel1.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel2.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel3.Visible = False
        AppContext.Forms.OptionsForm.ToolPanel4.Visible = False
        AppContext.Forms.OptionsForm.ExtraPanel.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel1.Visible = False
        AppContext.Forms.OptionsForm.OptionPanel2.Visible = False
        AppContext.Forms.OptionsForm.HeaderPanel.Visible = False
        AppContext.Forms.OptionsForm.ListLabel.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel1.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel2.Visible = False
        AppContext.Forms.OptionsForm.DetailPanel3.Visible = False
        AppContext.Forms.OptionsForm.ItemsList.Visible = False
        AppContext.Forms.OptionsForm.ColumnCombo.Visible = True
        AppContext.Forms.OptionsForm.PeriodPanel.Visible = True
        AppContext.Forms.OptionsForm.FromDateCombo.Visible = False
        AppContext.Forms.OptionsForm.ToDateCombo.Visible = False
        AppContext.Forms.OptionsForm.FilterPanel.Visible = False
        AppContext.Forms.OptionsForm.GroupPanel.Visible = False
        ' Same rule again: ColumnCombo is cleared and refilled only when MainTable has rows, with
        ' one numbered entry per column up to the last row's value.
        If GridEditorForm.MainTable.Rows.Count > 0 Then
            Dim lastColumn As Integer = CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639)))

            AppContext.Forms.OptionsForm.ColumnCombo.Items.Clear()

            For i As Integer = 1 To lastColumn
                AppContext.Forms.OptionsForm.ColumnCombo.Items.Add(StringDecoder.Decode(-413538728) & CStr(i))
            Next


        End If

    End Sub

End Class
