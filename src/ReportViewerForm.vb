' Builds the historical analysis report when the form loads. It reads ArticoliForm's article grid,
' GridEditorForm's MainTable and ChangeTable, text fields of EntryEditForm and AnalisiForm, and
' MainForm2.DetailTable, all through their default instances. MainTable rows whose Codice equals
' the code parsed from EntryEditForm.YearComboBox are merged per article into a working table.
' MainTable rows at or below that code feed the totals, the percentage splits and a per-code
' table. Three tables and many parameters go to a local RDLC report, and RefreshReport runs last
' so it renders with all of them; any exception ends the whole build and is shown and logged.
Imports Microsoft.Reporting.WinForms

Public Class ReportViewerForm
    ''' <summary>
    ''' All the work happens in this Load handler. The other forms' controls and tables must already
    ''' hold the data for the selected entry before this form is shown, because nothing here fills
    ''' them.
    ''' </summary>
    Private Sub ReportViewerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' AnalisiForm is shown and then hidden at once, so it is loaded, though invisible,
            ' before its text boxes are read for the last report parameters.
            AnalisiForm.Show()
            AnalisiForm.Visible = False
            AnalisiForm.Activate()

            ' EntryEditForm is hidden, but its controls stay readable, and many parameters below
            ' are taken from them.
            EntryEditForm.Visible = False

            ' _dt becomes the VisualizzaReportStorico data source. It holds one row per article of
            ' the selected code, with the summed CodValUnit (or 1 for percentage rows) in Computo,
            ' the price in Prezzo and the sums over lower codes in NumSuper.
            Dim _dt As DataTable = New DataTable
            Dim _dtr As DataRow

            ' The first columns copy DataGrid1's column names in order. The rows below write
            ' CodArt, idart, Descriz, um and novita by name, so the grid must have columns with
            ' those names or DataRow throws ArgumentException.
            For j As Integer = 0 To ArticoliForm.DataGrid1.Columns.Count - 1

                _dt.Columns.Add(ArticoliForm.DataGrid1.Columns.Item(j).Name)

            Next
            For z As Integer = 0 To ArticoliForm.DataGrid1.Columns.Count - 1
                _dt.Columns(z).ColumnName = ArticoliForm.DataGrid1.Columns.Item(z).Name
            Next

            Dim count As Integer = 1
            Dim _descriz As String = String.Empty
            Dim _um As String = String.Empty
            Dim _idarticolo As Integer = 0
            Dim _dblsconto As Double = 0
            Dim _dblComputo As Double = 0
            Dim _percsconto1 As Double

            Dim _positions As Integer = ArticoliForm.DataGrid1.Columns.Count + 1

            ' Every new row gets 1 in Num through the default value, because no row sets Num
            ' itself.
            _dt.Columns.Add("Num").DefaultValue = count
            _dt.Columns.Add("Computo")
            ' Each DataType is set while the table is still empty. DataColumn refuses a type
            ' change once rows hold data, so these lines must stay before the first Rows.Add.
            _dt.Columns("Computo").DataType = System.Type.GetType("System.Double")
            _dt.Columns("Computo").DefaultValue = 0
            _dt.Columns.Add("Prezzo")
            _dt.Columns("Prezzo").DataType = System.Type.GetType("System.Double")
            _dt.Columns("Prezzo").DefaultValue = 0
            _dt.Columns.Add("Sconto1")
            _dt.Columns("Sconto1").DataType = System.Type.GetType("System.Double")
            _dt.Columns("Sconto1").DefaultValue = 0
            _dt.Columns.Add("NumSuper")
            _dt.Columns("NumSuper").DataType = System.Type.GetType("System.Double")
            _dt.Columns("NumSuper").DefaultValue = 0
            _dt.Columns.Add("Codice")
            _dt.Columns.Add("CodeSuper")
            _dt.Columns("CodeSuper").DataType = System.Type.GetType("System.String")
            ' The selected code is the part after the first dot of the text before the first dash,
            ' so "A.7-B" gives 7. Text without a dot throws IndexOutOfRangeException and a
            ' non-numeric part throws InvalidCastException; both end in the Catch below.
            Dim _codiceint As Integer = CType(EntryEditForm.YearComboBox.Text.Split("-"c)(0).Split("."c)(1), Integer)
            _dt.Columns("Codice").DefaultValue = _codiceint

            ' Only MainTable rows of the selected code are merged here, so every _dt row has
            ' Codice equal to _codiceint and the duplicate check below works per CodArt. Lower
            ' codes only enter through the NumSuper sums.
            For Each _rigartcomputo As DataRow In GridEditorForm.MainTable.Rows
                If _rigartcomputo("Codice") = _codiceint Then
                    For Each _rigaArt As Object In ArticoliForm.DataGrid1.Rows

                        ' Each SUB-TOTALE grid row with the same CodArt supplies the description,
                        ' unit, id and price. Each match either creates a _dt row or updates one,
                        ' so a second match for the same article takes the existing-row path.
                        If _rigaArt.Cells("Livello").Value = "SUB-TOTALE" AndAlso _rigaArt.Cells("CodArt").Value = _rigartcomputo("CodArt") Then

                            _descriz = _rigaArt.Cells("Descriz").Value
                            _um = _rigaArt.Cells("um").Value
                            _idarticolo = _rigaArt.Cells("idart").Value
                            ' The price source is chosen in this order. A non-empty sconto gives
                            ' the percentage. Otherwise a non-numeric prezzo other than " %" loses
                            ' its "%" and becomes the value ("5 %" gives 5). Otherwise a numeric
                            ' prezzo is the price. Both reset the percentage to 0.
                            If _rigaArt.Cells("sconto").Value <> String.Empty Then

                                _percsconto1 = _rigaArt.Cells("sconto").Value

                            ElseIf IsNumeric(_rigaArt.Cells("prezzo").Value) = False Then
                                _percsconto1 = 0
                                If _rigaArt.Cells("prezzo").Value <> " %" Then
                                    _dblsconto = Trim(Replace(_rigaArt.Cells("prezzo").Value, "%", String.Empty))
                                End If
                            Else
                                _percsconto1 = 0
                                _dblsconto = _rigaArt.Cells("prezzo").Value
                            End If

                            Dim _vistanovita As Integer
                            ' The cell value is converted to Boolean and stored as 1 or 0, because
                            ' the totals below test novita = 1.
                            If _rigaArt.Cells("novita").Value Then
                                _vistanovita = 1
                            Else
                                _vistanovita = 0
                            End If

                            ' The scan looks for a _dt row with the same Codice and CodArt; the
                            ' plain And evaluates both comparisons. When one is found, it is
                            ' updated in place and no new row is added.
                            Dim isexists As Boolean = False

                            For Each _rigainworkdt As DataRow In _dt.Rows
                                If _rigainworkdt("Codice") = _rigartcomputo("Codice") And _rigainworkdt("CodArt") = _rigartcomputo("CodArt") Then
                                    isexists = True
                                    ' For a percentage, the row's Prezzo grows by CodValUnit ×
                                    ' percent / 100 while Computo is forced to 1, so Prezzo ×
                                    ' Computo in the totals equals the accumulated percentage
                                    ' amount. For example, CodValUnit 200 with sconto 10 adds 20
                                    ' to Prezzo and sets Sconto1 to 20.
                                    If _percsconto1 <> 0 Then
                                        _rigainworkdt("Prezzo") += Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                        _rigainworkdt("Sconto1") = Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                        _rigainworkdt("Computo") = 1
                                        _dblComputo = 0
                                        ' NumSuper is rebuilt from zero on each update. It takes
                                        ' the same percentage of CodValUnit from every MainTable
                                        ' row with this CodArt and a lower Codice, so earlier rows
                                        ' of 100 and 50 at 10 give 15.
                                        For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                            If _rowtotComputo("CodArt") = _rigainworkdt("CodArt") And _rowtotComputo("Codice") < _rigainworkdt("Codice") Then
                                                _dblComputo += _rowtotComputo("CodValUnit") * _percsconto1 / 100
                                            End If
                                        Next
                                        _rigainworkdt("NumSuper") = _dblComputo
                                    Else

                                        ' Without a percentage, CodValUnit accumulates into
                                        ' Computo and Prezzo is left as it was. NumSuper becomes
                                        ' the plain CodValUnit sum of this article in lower codes,
                                        ' for example 100 + 50 = 150.
                                        _rigainworkdt("Computo") += Convert.ToDouble(_rigartcomputo("CodValUnit"))
                                        _dblComputo = 0
                                        For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                            If _rowtotComputo("CodArt") = _rigainworkdt("CodArt") And _rowtotComputo("Codice") < _rigainworkdt("Codice") Then
                                                _dblComputo += _rowtotComputo("CodValUnit")
                                            End If
                                        Next
                                        _rigainworkdt("NumSuper") = _dblComputo
                                    End If

                                End If
                            Next

                            ' A new row takes its keys from the MainTable row and its idart,
                            ' Descriz and um from the variables just set for this grid match.
                            If isexists = False Then
                                _dtr = _dt.NewRow()
                                _dtr("Codice") = _rigartcomputo("Codice")
                                _dtr("CodeSuper") = _rigartcomputo("CodeSuper")
                                _dtr("CodArt") = _rigartcomputo("CodArt")
                                _dtr("idart") = _idarticolo
                                _dtr("Descriz") = _descriz
                                _dtr("um") = _um
                                If _percsconto1 <> 0 Then

                                    ' Prezzo starts at its default 0 on a new row, so this += acts
                                    ' as an assignment and gives the same values as the update
                                    ' branch: 200 at 10 gives Prezzo 20, Sconto1 20 and Computo 1.
                                    _dtr("Prezzo") += Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                    _dtr("Sconto1") = Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                    _dtr("Computo") = 1
                                    _dtr("novita") = _vistanovita
                                    _dblComputo = 0
                                    For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                        If _rowtotComputo("CodArt") = _dtr("CodArt") And _rowtotComputo("Codice") < _dtr("Codice") Then
                                            _dblComputo += _rowtotComputo("CodValUnit") * _percsconto1 / 100
                                        End If
                                    Next
                                    _dtr("NumSuper") = _dblComputo
                                Else

                                    ' A plain-price row keeps CodValUnit as Computo and the price
                                    ' in both Prezzo and Sconto1, so Prezzo × Computo is the row
                                    ' amount; price 3 with CodValUnit 40 gives 120 in the totals.
                                    _dtr("Computo") = Convert.ToDouble(_rigartcomputo("CodValUnit"))
                                    _dtr("Prezzo") = _dblsconto
                                    _dtr("Sconto1") = _dblsconto
                                    _dtr("novita") = _vistanovita
                                    _dblComputo = 0
                                    For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                        If _rowtotComputo("CodArt") = _dtr("CodArt") And _rowtotComputo("Codice") < _dtr("Codice") Then
                                            _dblComputo += _rowtotComputo("CodValUnit")
                                        End If
                                    Next
                                    _dtr("NumSuper") = _dblComputo
                                End If

                                _dt.Rows.Add(_dtr)
                            End If

                        End If

                    Next

                    ' ChangeTable rows are matched the same way and merged into the same _dt rows
                    ' after the grid pass. An article found in both goes through the existing-row
                    ' branch on its second match, which adds its CodValUnit to Computo again.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                        For Each _rigaArt As Object In GridEditorForm.ChangeTable.Rows
                            If _rigaArt.Item("Livello") = "SUB-TOTALE" AndAlso _rigaArt.Item("CodArt") = _rigartcomputo("CodArt") Then

                                _descriz = _rigaArt.Item("Descriz")
                                _um = _rigaArt.Item("um")
                                _idarticolo = _rigaArt.Item("idart")

                                If _rigaArt.Item("sconto") <> String.Empty Then

                                    _percsconto1 = _rigaArt.Item("sconto")
                                    ' Split on " %" returns the whole text when the marker is
                                    ' absent. Element 0 is therefore either the number before " %"
                                    ' or the unchanged prezzo, and it is converted to Double on
                                    ' assignment.
                                    _dblsconto = Split(_rigaArt.Item("prezzo"), " %")(0)

                                ElseIf IsNumeric(_rigaArt.Item("prezzo")) = False Then
                                    _percsconto1 = 0
                                    If _rigaArt.Item("prezzo") <> " %" Then
                                        _dblsconto = Trim(Replace(_rigaArt.Item("prezzo"), "%", String.Empty))
                                    End If
                                Else
                                    _percsconto1 = 0
                                    _dblsconto = _rigaArt.Item("prezzo")
                                End If

                                Dim _vistanovita As Integer
                                If _rigaArt.Item("novita") = True Then
                                    _vistanovita = 1
                                Else
                                    _vistanovita = 0
                                End If

                                Dim isexists As Boolean = False

                                For Each _rigainworkdt As DataRow In _dt.Rows
                                    If _rigainworkdt("Codice") = _rigartcomputo("Codice") And _rigainworkdt("CodArt") = _rigartcomputo("CodArt") Then
                                        isexists = True
                                        If _percsconto1 <> 0 Then
                                            _rigainworkdt("Prezzo") += Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                            _rigainworkdt("Sconto1") = Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                            _rigainworkdt("Computo") = 1
                                            _dblComputo = 0
                                            For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                                If _rowtotComputo("CodArt") = _rigainworkdt("CodArt") And _rowtotComputo("Codice") < _rigainworkdt("Codice") Then
                                                    _dblComputo += _rowtotComputo("CodValUnit") * _percsconto1 / 100
                                                End If
                                            Next
                                            _rigainworkdt("NumSuper") = _dblComputo

                                        Else

                                            ' Unlike the grid pass, this branch also overwrites
                                            ' Prezzo, so a price found in ChangeTable replaces the
                                            ' one stored from the grid.
                                            _rigainworkdt("Computo") += Convert.ToDouble(_rigartcomputo("CodValUnit"))
                                            _rigainworkdt("Prezzo") = _dblsconto
                                            _dblComputo = 0
                                            For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                                If _rowtotComputo("CodArt") = _rigainworkdt("CodArt") And _rowtotComputo("Codice") < _rigainworkdt("Codice") Then
                                                    _dblComputo += _rowtotComputo("CodValUnit")
                                                End If
                                            Next
                                            _rigainworkdt("NumSuper") = _dblComputo

                                        End If
                                    End If
                                Next

                                If isexists = False Then

                                    _dtr = _dt.NewRow()
                                    _dtr("Codice") = _rigartcomputo("Codice")
                                    _dtr("CodeSuper") = _rigartcomputo("CodeSuper")
                                    _dtr("CodArt") = _rigartcomputo("CodArt")
                                    _dtr("idart") = _idarticolo
                                    _dtr("Descriz") = _descriz
                                    _dtr("um") = _um

                                    If _percsconto1 <> 0 Then
                                        _dtr("Prezzo") += Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                        _dtr("Sconto1") = Convert.ToDouble(_rigartcomputo("CodValUnit")) * _percsconto1 / 100
                                        _dtr("Computo") = 1
                                        _dtr("novita") = _vistanovita
                                        _dblComputo = 0
                                        For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                            If _rowtotComputo("CodArt") = _dtr("CodArt") And _rowtotComputo("Codice") < _dtr("Codice") Then
                                                _dblComputo += _rowtotComputo("CodValUnit") * _percsconto1 / 100
                                            End If
                                        Next
                                        _dtr("NumSuper") = _dblComputo

                                    Else
                                        _dtr("Prezzo") = _dblsconto
                                        _dtr("Computo") = Convert.ToDouble(_rigartcomputo("CodValUnit"))
                                        _dtr("Sconto1") = _dblsconto
                                        _dtr("novita") = _vistanovita
                                        _dblComputo = 0
                                        For Each _rowtotComputo As DataRow In GridEditorForm.MainTable.Rows
                                            If _rowtotComputo("CodArt") = _dtr("CodArt") And _rowtotComputo("Codice") < _dtr("Codice") Then
                                                _dblComputo += _rowtotComputo("CodValUnit")
                                            End If
                                        Next
                                        _dtr("NumSuper") = _dblComputo

                                    End If

                                    _dt.Rows.Add(_dtr)
                                End If
                            End If

                        Next

                    End If

                End If

            Next
            ' Both totals add Prezzo × Computo over the rows up to the selected code, and since
            ' _dt holds only that code, every row counts. Rows flagged novita also go into the
            ' second total, so rows of 120 and 380 with the first flagged give 500 and 120.
            Dim _dbltotale As Double = 0
            Dim _dbltotaleNovita As Double = 0
            For Each _rigainworkdt As Object In _dt.Rows
                If _rigainworkdt.Item("Codice") <= _codiceint Then
                    _dbltotale += _rigainworkdt("Prezzo") * _rigainworkdt("Computo")
                    ' novita holds the 1 or 0 stored above, so this picks exactly the flagged
                    ' rows.
                    If _rigainworkdt.Item("novita") = 1 Then
                        _dbltotaleNovita += _rigainworkdt("Prezzo") * _rigainworkdt("Computo")
                    End If
                End If

            Next
            Dim _dtariprezzato As New DataTable
            ' This is the same object as GridEditorForm.MainTable, not a copy, because DataTable
            ' is a reference type. The Num column added below changes the shared table itself.
            _dtariprezzato = GridEditorForm.MainTable
            ' Columns.Add throws DuplicateNameException for a name already present. MainTable is
            ' shared across loads, so Num is added only when it is missing.
            Dim count1 As Integer = 1
            For Each _nomecol As Object In _dtariprezzato.Columns
                If _nomecol.ColumnName = "Num" Then
                    count1 = 0
                    Exit For
                End If
            Next
            If count1 = 1 Then
                _dtariprezzato.Columns.Add("Num").DefaultValue = count
            End If

            ' _dblsommazz covers every MainTable row, whatever its Codice, and prezzo must hold
            ' text because Contains and EndsWith are called on it. "x %" gives x × CodValUnit /
            ' 100, a trailing % without the space is stripped and multiplied without dividing by
            ' 100, and anything else is multiplied as a number. So "5 %" with 200 gives 10, "5%"
            ' with 200 gives 1000, and 3 with 40 gives 120.
            Dim _dblsommazz As Double
            For Each _rigaresult As Object In _dtariprezzato.Rows
                If _rigaresult.Item("prezzo").Contains(" %") Then
                    _dblsommazz += CDbl(Split(_rigaresult.Item("prezzo"), " %")(0)) * _rigaresult.Item("CodValUnit") / 100
                ElseIf _rigaresult("prezzo").EndsWith("%") Then
                    _dblsommazz += CDbl(Trim(Replace(_rigaresult("prezzo"), "%", String.Empty))) * CDbl(_rigaresult("CodValUnit"))
                Else
                    _dblsommazz += _rigaresult("prezzo") * CDbl(_rigaresult("CodValUnit"))
                End If
            Next

            ' The names VisualizzaReportStorico, Table7 and, further on, Table8 must match the
            ' dataset names in the RDLC file. All three must be added before RefreshReport, in any
            ' order.
            Dim _rptds As New ReportDataSource("VisualizzaReportStorico", _dt)
            Dim _rptds2 As New ReportDataSource("Table7", _dtariprezzato)
            ' Clearing first stops repeated loads from stacking data sources with the same names.
            Me.ReportViewer.LocalReport.DataSources.Clear()
            Me.ReportViewer.LocalReport.ReportPath = "VisualizzaReportStorico.rdlc"
            Me.ReportViewer.LocalReport.DataSources.Add(_rptds)
            Me.ReportViewer.LocalReport.DataSources.Add(_rptds2)
            ' External images must be enabled for the report to load the picture named by the file
            ' URI passed in ImagePath below.
            Me.ReportViewer.LocalReport.EnableExternalImages = True

            Dim _imagePath As String
            Dim _imageParam As ReportParameter
            If MainForm2.RecordLocation <> String.Empty Then
                _imagePath = New Uri(MainForm2.RecordLocation).AbsoluteUri
                _imageParam = New ReportParameter("ImagePath", _imagePath)
                Me.ReportViewer.LocalReport.SetParameters(_imageParam)
            End If

            Dim _fullTitleParam As ReportParameter
            If EntryEditForm._fullTitle <> String.Empty Then
                _fullTitleParam = New ReportParameter("FullTitle", EntryEditForm._fullTitle)
                Me.ReportViewer.LocalReport.SetParameters(_fullTitleParam)
            End If

            Dim _riepilogo As ReportParameter
            If EntryEditForm.SummaryTextBox.Text <> String.Empty Then
                ' This parameter is set only when SummaryTextBox has text, and it then joins
                ' summary, footer and header with " - ".
                _riepilogo = New ReportParameter("Riepilogo", EntryEditForm.SummaryTextBox.Text + " - " + EntryEditForm.FooterTextBox.Text + " - " + EntryEditForm.HeaderTextBox.Text)
                Me.ReportViewer.LocalReport.SetParameters(_riepilogo)
            End If

            Dim _note As ReportParameter
            If EntryEditForm.NotesTextBox.Text <> String.Empty Then
                _note = New ReportParameter("Note", EntryEditForm._notesText)
                Me.ReportViewer.LocalReport.SetParameters(_note)
            End If

            Dim _data As ReportParameter
            ' CStr formats the date with the current culture, so the report receives
            ' culture-dependent text.
            _data = New ReportParameter("Data", CStr(EntryEditForm._selectedDate))
            Me.ReportViewer.LocalReport.SetParameters(_data)

            Dim _anteprima As ReportParameter
            _anteprima = New ReportParameter("Anteprima", EntryEditForm.PreviewLabel.Text)
            Me.ReportViewer.LocalReport.SetParameters(_anteprima)

            Dim _lblTotale_Reportviewer As ReportParameter
            ' ReportParameter takes string values, so the Double is converted implicitly with the
            ' current culture; 1234.5 arrives as "1234,5" under an Italian culture. The same holds
            ' for every numeric parameter below.
            _lblTotale_Reportviewer = New ReportParameter("lblTotale", (_dbltotale))
            Me.ReportViewer.LocalReport.SetParameters(_lblTotale_Reportviewer)

            Dim _lblsommazz_Reportviewer As ReportParameter
            _lblsommazz_Reportviewer = New ReportParameter("lblsommazz", (_dblsommazz))
            Me.ReportViewer.LocalReport.SetParameters(_lblsommazz_Reportviewer)

            Dim _lblTotale_Reportviewer1 As ReportParameter
            _lblTotale_Reportviewer1 = New ReportParameter("lblTotaleNovita", (_dbltotaleNovita))
            Me.ReportViewer.LocalReport.SetParameters(_lblTotale_Reportviewer1)

            ' The difference is the part of the total without novita rows: 500 − 120 = 380. The
            ' RAM, CAPP, PUB and VTU amounts further down are all percentages of it.
            Dim _dbldiff As Double = _dbltotale - _dbltotaleNovita
            Dim _lbldiff As ReportParameter
            _lbldiff = New ReportParameter("lbldifferenza", (_dbldiff))
            Me.ReportViewer.LocalReport.SetParameters(_lbldiff)

            Dim _flagsm As Integer
            _flagsm = 0
            ' The checkbox state is passed as 1 or 0, converted to text like the other numeric
            ' parameters.
            If EntryEditForm.ShowTimeCheckBox.Checked = True Then
                _flagsm = 1
            End If
            Dim _flagsmTP As ReportParameter
            _flagsmTP = New ReportParameter("flagsmTP", (_flagsm))
            Me.ReportViewer.LocalReport.SetParameters(_flagsmTP)

            ' For each MainTable row up to the selected code, _sumnovitaAGG takes its amount in
            ' the same three price forms as _dblsommazz. _dblsomma takes the amount once for each
            ' SUB-TOTALE grid row of the same article that is marked novita.
            Dim _sumnovitaAGG As Double = 0
            Dim _dblsomma As Double = 0

            For Each _rigaresult1 As Object In _dtariprezzato.Rows
                If _rigaresult1.Item("Codice") <= _codiceint Then
                    If _rigaresult1.Item("prezzo").Contains(" %") Then
                        _sumnovitaAGG += CDbl(Split(_rigaresult1.Item("prezzo"), " %")(0)) * _rigaresult1.Item("CodValUnit") / 100
                    ElseIf _rigaresult1("prezzo").EndsWith("%") Then
                        _sumnovitaAGG += CDbl(Trim(Replace(_rigaresult1("prezzo"), "%", String.Empty))) * _rigaresult1("CodValUnit")
                    Else
                        _sumnovitaAGG += CDbl(_rigaresult1("prezzo")) * _rigaresult1("CodValUnit")
                    End If

                    For Each riga As Object In ArticoliForm.DataGrid1.Rows

                        ' Inside the parentheses the plain And evaluates both the CodArt
                        ' comparison and the novita value.
                        If riga.Cells("Livello").Value = "SUB-TOTALE" AndAlso (riga.Cells("CodArt").Value = _rigaresult1.Item("CodArt") And riga.Cells("novita").Value) Then
                            If _rigaresult1.Item("prezzo").Contains(" %") Then
                                _dblsomma += CDbl(Split(_rigaresult1.Item("prezzo"), " %")(0)) * _rigaresult1.Item("CodValUnit") / 100
                            ElseIf _rigaresult1("prezzo").EndsWith("%") Then
                                _dblsomma += CDbl(Trim(Replace(_rigaresult1("prezzo"), "%", String.Empty))) * _rigaresult1("CodValUnit")
                            Else
                                _dblsomma += _rigaresult1("prezzo") * _rigaresult1("CodValUnit")
                            End If
                        End If

                    Next

                    ' Only the first SUB-TOTALE ChangeTable row of the article counts. If it is
                    ' not novita, the loop stops with nothing added; otherwise the amount is added
                    ' to both sums before stopping, so such an article counts twice in
                    ' _sumnovitaAGG.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        For Each _worktb As Object In GridEditorForm.ChangeTable.Rows
                            If _worktb.Item("Livello") = "SUB-TOTALE" AndAlso _worktb.Item("CodArt") = _rigaresult1.Item("CodArt") Then
                                If Not CBool(_worktb.Item("novita")) Then
                                    Exit For
                                End If

                                If _rigaresult1.Item("prezzo").Contains(" %") Then
                                    _dblsomma += CDbl(Split(_rigaresult1.Item("prezzo"), " %")(0)) * _rigaresult1.Item("CodValUnit") / 100
                                ElseIf _rigaresult1("prezzo").EndsWith("%") Then
                                    _dblsomma += CDbl(Trim(Replace(_rigaresult1("prezzo"), "%", String.Empty))) * _rigaresult1("CodValUnit")
                                Else
                                    _dblsomma += _rigaresult1("prezzo") * _rigaresult1("CodValUnit")
                                End If

                                If _rigaresult1.Item("prezzo").Contains(" %") Then
                                    _sumnovitaAGG += CDbl(Split(_rigaresult1.Item("prezzo"), " %")(0)) * _rigaresult1.Item("CodValUnit") / 100
                                ElseIf _rigaresult1("prezzo").EndsWith("%") Then
                                    _sumnovitaAGG += CDbl(Trim(Replace(_rigaresult1("prezzo"), "%", String.Empty))) * _rigaresult1("CodValUnit")
                                Else
                                    _sumnovitaAGG += CDbl(_rigaresult1("prezzo")) * _rigaresult1("CodValUnit")
                                End If
                                Exit For
                            End If
                        Next
                    End If

                End If
            Next

            Dim _sumnovitaAGGVisualization As ReportParameter
            _sumnovitaAGGVisualization = New ReportParameter("lblAGG", (_sumnovitaAGG))
            Me.ReportViewer.LocalReport.SetParameters(_sumnovitaAGGVisualization)

            Dim _lblsommatot_Reportviewer As ReportParameter
            _lblsommatot_Reportviewer = New ReportParameter("lblsommatot", (_dblsomma))
            Me.ReportViewer.LocalReport.SetParameters(_lblsommatot_Reportviewer)

            Dim _sumVis2 As Double
            Dim _sumVis3 As Double
            Dim _sumVis5 As Double
            Dim _sumVis6 As Double

            ' Each DetailTable row sets the same parameter names, so the report sees the values of
            ' the last row. CAPP, PUB and VTU are skipped when empty or zero, and their _sumVis
            ' variables then keep a value from an earlier row, or 0.
            For Each _sezarray As Object In MainForm2.DetailTable.Rows
                Dim _canone As ReportParameter
                _canone = New ReportParameter("RAM", CType(_sezarray("RAM"), Double))
                Me.ReportViewer.LocalReport.SetParameters(_canone)

                ' Each amount is a percentage of the non-novita difference, so 380 at RAM 10 gives
                ' 38.
                _sumVis2 = _dbldiff * CDbl(_sezarray("RAM")) / 100

                Dim _SumVisualization2 As ReportParameter
                _SumVisualization2 = New ReportParameter("SumRAM", (_sumVis2))
                Me.ReportViewer.LocalReport.SetParameters(_SumVisualization2)

                If _sezarray("CAPP").ToString <> String.Empty AndAlso CDbl(_sezarray("CAPP")) <> 0 Then

                    Dim _canone1 As ReportParameter
                    _canone1 = New ReportParameter("CAPP", CType(_sezarray("CAPP"), Double))
                    Me.ReportViewer.LocalReport.SetParameters(_canone1)

                    _sumVis3 = _dbldiff * CDbl(_sezarray("CAPP")) / 100

                    Dim _SumVisualization3 As ReportParameter
                    _SumVisualization3 = New ReportParameter("SumCAPP", (_sumVis3))
                    Me.ReportViewer.LocalReport.SetParameters(_SumVisualization3)

                End If

                If _sezarray("PUB").ToString <> String.Empty AndAlso CDbl(_sezarray("PUB")) <> 0 Then
                    Dim _canone3 As ReportParameter
                    _canone3 = New ReportParameter("PUB", CType(_sezarray("PUB"), Double))
                    Me.ReportViewer.LocalReport.SetParameters(_canone3)

                    _sumVis5 = _dbldiff * CDbl(_sezarray("PUB")) / 100

                    Dim _SumVisualization5 As ReportParameter
                    _SumVisualization5 = New ReportParameter("SumPUB", (_sumVis5))
                    Me.ReportViewer.LocalReport.SetParameters(_SumVisualization5)

                End If

                If _sezarray("VTU").ToString <> String.Empty AndAlso CDbl(_sezarray("VTU")) <> 0 Then
                    Dim _canone4 As ReportParameter
                    _canone4 = New ReportParameter("VTU", CType(_sezarray("VTU"), Double))
                    Me.ReportViewer.LocalReport.SetParameters(_canone4)

                    _sumVis6 = _dbldiff * CDbl(_sezarray("VTU")) / 100

                    Dim _SumVisualization6 As ReportParameter
                    _SumVisualization6 = New ReportParameter("SumVTU", (_sumVis6))
                    Me.ReportViewer.LocalReport.SetParameters(_SumVisualization6)

                End If
            Next

            ' This is what remains after the four deductions: with 380, RAM 10 and CAPP 5 it is
            ' 380 − (38 + 19) = 323. With an empty DetailTable nothing is deducted and the
            ' remainder equals _dbldiff.
            Dim _diffSpezzAGG As Double = _dbldiff - (_sumVis2 + _sumVis3 + _sumVis5 + _sumVis6)
            Dim _LbldiffSpe As ReportParameter
            _LbldiffSpe = New ReportParameter("lbldifferenzaSPEZZ", (_diffSpezzAGG))
            Me.ReportViewer.LocalReport.SetParameters(_LbldiffSpe)

            Dim _CauId As ReportParameter
            _CauId = New ReportParameter("CauId", CStr(_codiceint))
            Me.ReportViewer.LocalReport.SetParameters(_CauId)

            ' _dtAgg feeds Table8 with one Importo per code below the selected one. Codice stays a
            ' text column while Importo is Double.
            Dim _dtAgg As New DataTable
            _dtAgg.Columns.Add("Codice")
            _dtAgg.Columns.Add("Importo")
            _dtAgg.Columns.Item("Importo").DataType = System.Type.GetType("System.Double")
            ' _yCode holds the code of the last _dtAgg row. It starts at 0, so the first
            ' qualifying row with a nonzero code opens a new group.
            Dim _yCode As Integer = 0
            Dim _costoTotNovSuper As Double = 0
            Dim _totComputo As Double = 0
            Dim _costoTotNov As Double = 0
            Dim ismatch As Boolean = False
            Dim rigssuper As DataRow = Nothing

            ' Only rows strictly below the selected code are grouped. Groups follow runs of equal
            ' Codice in MainTable order, so a code that reappears after another code opens a
            ' second row.
            For Each rig As Object In _dtariprezzato.Rows
                If rig.Item("Codice") < _codiceint Then

                    ismatch = False
                    _costoTotNovSuper = 0
                    ' The first SUB-TOTALE grid row of the article decides novita. A matching
                    ' ChangeTable row can then also set it to True, but never back to False.
                    For Each _rigaworktb As Object In ArticoliForm.DataGrid1.Rows
                        If _rigaworktb.Cells("Livello").Value = "SUB-TOTALE" AndAlso _rigaworktb.Cells("CodArt").Value = rig.Item("CodArt") Then
                            If _rigaworktb.Cells("novita").Value Then
                                ismatch = True
                            End If
                            Exit For
                        End If
                    Next

                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        For Each _worktb As Object In GridEditorForm.ChangeTable.Rows
                            If _worktb.Item("Livello") = "SUB-TOTALE" AndAlso _worktb.Item("CodArt") = rig.Item("CodArt") Then
                                If _worktb.Item("novita") = True Then
                                    ismatch = True
                                End If
                                Exit For
                            End If
                        Next
                    End If

                    ' A new code resets the running cost and prepares a row that is added only
                    ' once its Importo is known. The same code continues from the Importo already
                    ' stored in the last row.
                    If rig.Item("Codice") <> _yCode Then
                        _costoTotNov = 0
                        rigssuper = _dtAgg.NewRow
                        rigssuper("Codice") = rig.Item("Codice")
                    Else
                        _costoTotNov = _dtAgg.Rows(_dtAgg.Rows.Count - 1).Item("Importo")
                    End If

                    Dim _prezzoRiga As String = rig("prezzo")
                    If _prezzoRiga.Contains(" %") Then
                        ' This writes into a local copy, so MainTable keeps the "x %" text.
                        ' ToString uses the current culture, so
                        ' "5 %" becomes "0,05" under an Italian culture. After this rewrite the "
                        ' %" checks further down are never true for this row.
                        _prezzoRiga = (CDbl(_prezzoRiga.Replace(" %", String.Empty)) / 100).ToString
                    End If

                    ' The text price is converted to Double through late binding with the current
                    ' culture, the same culture ToString used above. So "5 %" with CodValUnit 200
                    ' gives 0.05 × 200 = 10.
                    _totComputo = _prezzoRiga * rig("CodValUnit")

                    ' Adding and subtracting _dblsomma leaves _importo equal to _totComputo, apart
                    ' from rounding.
                    Dim _importo As Double = _totComputo + _dblsomma - _dblsomma
                    Dim _prezzoagg As Double = 0
                    ' Three cases set the cost and the RAM part. A novita article costs its full
                    ' amount with no RAM part. Otherwise, when DetailTable has rows, the cost is
                    ' the amount less the RAM percentage of the first DetailTable row, and that
                    ' RAM part becomes _prezzoagg. With no DetailTable rows the cost is the plain
                    ' amount. So amount 200 with RAM 10 gives cost 180 and _prezzoagg 20.
                    If ismatch = True Then
                        _costoTotNovSuper = _totComputo
                        _prezzoagg = 0
                    ElseIf MainForm2.DetailTable.Rows.Count > 0 Then
                        If _prezzoRiga.Contains(" %") Then
                            _costoTotNovSuper = CDbl(Split(_prezzoRiga, " %")(0)) * rig("CodValUnit") - CDbl(Split(_prezzoRiga, " %")(0)) * rig("CodValUnit") * MainForm2.DetailTable.Rows(0).Item("RAM") / 100
                        ElseIf _prezzoRiga.EndsWith("%") Then
                            _costoTotNovSuper = CDbl(Trim(Replace(_prezzoRiga, "%", String.Empty))) * rig("CodValUnit") - CDbl(Trim(Replace(_prezzoRiga, "%", String.Empty))) * rig("CodValUnit") * MainForm2.DetailTable.Rows(0).Item("RAM") / 100
                        Else
                            _costoTotNovSuper = _prezzoRiga * rig("CodValUnit") - _prezzoRiga * rig("CodValUnit") * MainForm2.DetailTable.Rows(0).Item("RAM") / 100
                        End If
                        _prezzoagg = _totComputo - _costoTotNovSuper
                    Else
                        If _prezzoRiga.Contains(" %") Then
                            _costoTotNovSuper = CDbl(Split(_prezzoRiga, " %")(0)) * rig("CodValUnit") / 100
                        ElseIf _prezzoRiga.EndsWith("%") Then
                            _costoTotNovSuper = CDbl(Trim(Replace(_prezzoRiga, "%", String.Empty))) * rig("CodValUnit")
                        Else
                            _costoTotNovSuper = _prezzoRiga * rig("CodValUnit")
                        End If
                        _prezzoagg = 0
                    End If

                    ' The further deduction applies the first DetailTable row's CAPP, PUB and VTU
                    ' percentages, with empty ones counted as 0, to the amount after RAM. For
                    ' example, 200 − 20 = 180 at 5 + 3 + 2 = 10 gives 18, and the cost drops from
                    ' 180 to 162.
                    Dim _differenzanovita As Double = _importo - _prezzoagg
                    Dim _sconto As Double
                    If MainForm2.DetailTable.Rows.Count > 0 Then
                        _sconto = _differenzanovita * (If(MainForm2.DetailTable.Rows(0).Item("CAPP").ToString = String.Empty, 0, CDbl(MainForm2.DetailTable.Rows(0).Item("CAPP"))) + If(MainForm2.DetailTable.Rows(0).Item("PUB").ToString = String.Empty, 0, CDbl(MainForm2.DetailTable.Rows(0).Item("PUB"))) + If(MainForm2.DetailTable.Rows(0).Item("VTU").ToString = String.Empty, 0, CDbl(MainForm2.DetailTable.Rows(0).Item("VTU")))) / 100
                    Else
                        _sconto = 0
                    End If
                    _costoTotNovSuper -= _sconto

                    ' The row's cost is added to the running total of its code group.
                    _costoTotNov += _costoTotNovSuper

                    ' For a new code, the row is added with its first cost and _yCode moves to
                    ' this code. For the same code, the last row's Importo is overwritten with the
                    ' running total, for example 162 and then 162 + 90 = 252.
                    If rig.Item("Codice") <> _yCode Then
                        rigssuper("Importo") = _costoTotNov
                        _dtAgg.Rows.Add(rigssuper)
                        _yCode = rig.Item("Codice")
                    Else
                        _dtAgg.Rows(_dtAgg.Rows.Count - 1).Item("Importo") = _costoTotNov
                    End If

                End If
            Next

            Dim _rptds7 As New ReportDataSource("Table8", _dtAgg)
            Me.ReportViewer.LocalReport.DataSources.Add(_rptds7)

            ' The grand total of all groups is passed as text through CStr, which also uses the
            ' current culture.
            Dim _tot As Double = 0
            For Each _rigarpt As DataRow In _dtAgg.Rows
                _tot += _rigarpt("Importo")
            Next
            Dim _totAggVisibile As ReportParameter
            _totAggVisibile = New ReportParameter("ImportoAggVisibile", CStr(_tot))
            Me.ReportViewer.LocalReport.SetParameters(_totAggVisibile)

            Dim idCausale As ReportParameter
            ' The two label parameters take AnalisiForm's texts without any check, even when they
            ' are empty.
            idCausale = New ReportParameter("label42", AnalisiForm.CausaleTextBox.Text)
            Me.ReportViewer.LocalReport.SetParameters(idCausale)

            Dim description As ReportParameter
            description = New ReportParameter("label43", AnalisiForm.DescrizioneTextBox.Text)
            Me.ReportViewer.LocalReport.SetParameters(description)

            Dim _labelutente_sx As ReportParameter
            If AnalisiForm.UtenteSxTextBox.Text <> String.Empty Then
                _labelutente_sx = New ReportParameter("LabelUtenteSX", AnalisiForm.UtenteSxTextBox.Text)
                Me.ReportViewer.LocalReport.SetParameters(_labelutente_sx)
            End If

            Dim _labelutente_dx As ReportParameter
            If AnalisiForm.UtenteDxTextBox.Text <> String.Empty Then
                _labelutente_dx = New ReportParameter("LabelUtenteDX", AnalisiForm.UtenteDxTextBox.Text)
                Me.ReportViewer.LocalReport.SetParameters(_labelutente_dx)
            End If

            Dim _percentSconto As ReportParameter
            If AnalisiForm.PercentScontoTextBox.Text <> String.Empty Then
                ' The percentage text is converted with the current culture. Text that is not a
                ' number throws InvalidCastException and abandons the report through the Catch.
                _percentSconto = New ReportParameter("label44r", (CType(AnalisiForm.PercentScontoTextBox.Text, Double)))
                Me.ReportViewer.LocalReport.SetParameters(_percentSconto)
            End If

            Dim _percentavvio As ReportParameter
            If AnalisiForm.PercentAvvioTextBox.Text <> String.Empty Then
                _percentavvio = New ReportParameter("label45r", (CType(AnalisiForm.PercentAvvioTextBox.Text, Double)))
                Me.ReportViewer.LocalReport.SetParameters(_percentavvio)
            End If

            Dim _tipoper As ReportParameter
            If AnalisiForm.TipoOperazioneTextBox.Text <> String.Empty Then
                _tipoper = New ReportParameter("tipoper", AnalisiForm.TipoOperazioneTextBox.Text)
                Me.ReportViewer.LocalReport.SetParameters(_tipoper)
            End If

            ' Rendering happens here, so this call must stay after every data source and parameter
            ' has been set.
            Me.ReportViewer.RefreshReport()
        Catch ex As Exception

            ' Any failure abandons the whole report. The message shows a generic text, and the log
            ' entry carries the form name and the exception.
            MessageBox.Show("Errore report di analisi storico")
            Dim _message As String = "Errore report di analisi storico" + vbCrLf + Me.Name + vbCrLf + ex.ToString
            ' The same message goes to both logs, the second call passing True.
            ActivationState.WriteLogEntry(_message)
            ErrorLogger._write2log(_message, True)
        End Try

    End Sub

End Class
