' Lets the user build one measurement line and copy the grid's rows into a shared table.
' ShowNewEntryPanel and ShowEditPanel each set PendingOperation and choose which input is visible:
' TxtFormula or the bar panel. CommitEntry reads PendingOperation to pick how the result is
' computed. It writes the result into TextBoxLungh and appends a description to rtbComputo. The
' recalculation handlers look up _cache, which ShowEditPanel loads, and write either a rounded
' NCalc result or a failure text into ExpressionField; the enable handlers compare against that
' text. SaveAndRefresh runs SaveGridRows, which moves the valid rows of DgvRighe into
' GridEditorForm.ColumnTable, tagged with Button7.Text and TxtData's date.
Partial Public NotInheritable Class AllocationForm
    Inherits Form

    ''' <summary>
    ''' The grid is written to the table before the optional clear and RebuildRows run, so the
    ''' current rows are stored first; IsMeasureChanged is raised only after the rebuild has
    ''' finished.
    ''' </summary>
    Private Sub SaveAndRefresh(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem1.Click
        AppContext.Current.Computo.IsMeasureSigned = True
        SaveGridRows()

        ' The clear depends on the IsPulisci flag held on the shared Computo object, not on
        ' anything in this form.
        If AppContext.Current.Computo.IsPulisci Then
            ActivationState.Pulisci()
        End If
        RebuildRows()
        AppContext.Current.Computo.IsMeasureChanged = True
    End Sub

#Region "Eventi sulla formula"

    ''' <summary>
    ''' The failure text tested here is the same decoded value the recalculation handlers write on
    ''' error, so BtnOk stays disabled exactly while TxtRisultato shows that text.
    ''' </summary>
    Private Sub ToggleEnabledByText(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxLocalita.TextChanged
        ' Controllo se mi conviene abilitare l'addizione
        If TxtRisultato.Text <> StringDecoder.Decode(-413571326) Then

            BtnOk.Enabled = True
        Else

            BtnOk.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Opens the free-formula input. CommitEntry matches the PendingOperation value set here in its
    ''' branch that treats the formula as a diameter.
    ''' </summary>
    Private Sub ShowNewEntryPanel(ByVal sender As Object, ByVal e As EventArgs) Handles dataFineTextBox.Click
        ' Mostro il groupbox della funzione
        GpBoxFormula.Visible = True

        ' Modifico la Label
        LabelComputo.Text = StringDecoder.Decode(-413562938)

        PendingOperation = StringDecoder.Decode(-413561877)

        ' Hiding the combo box and bar panel leaves TxtFormula as the only input, and BtnOk and
        ' its label are then placed 10 pixels below it.
        comboboxToAdd.Visible = False
        PnlBarre.Visible = False
        TxtFormula.Visible = True

        ' Aggiorno il posizionamento generale
        BtnOk.Top = TxtFormula.Top + TxtFormula.Height + 10
        LblBtnSottrai.Top = BtnOk.Top
        ' BtnOk starts disabled each time the panel opens, so an old result cannot be confirmed
        ' before new input arrives.
        BtnOk.Enabled = False

        TxtFormula.Focus()
    End Sub

    ''' <summary>
    ''' Opens the bar input. It reloads _cache first so that the recalculation handlers look up the
    ''' current row data. ExpressionField is reset to 0 before any calculation runs.
    ''' </summary>
    Private Sub ShowEditPanel(ByVal sender As Object, ByVal e As EventArgs) Handles InserimentoAlLabel.Click
        ' Carico il dizionario
        _cache = ActivationState.GetRowDates()

        ' Mostro il groupbox della funzione
        GpBoxFormula.Visible = True

        ' Modifico la Label
        LabelComputo.Text = StringDecoder.Decode(-413563260)

        ' Aggiungo il testo dentro il campo di prova
        ExpressionField.Text = 0

        ' CommitEntry's last branch matches this value and copies ExpressionField into
        ' TextBoxLungh.
        PendingOperation = StringDecoder.Decode(-413562061)

        comboboxToAdd.Visible = False
        ' PnlBarre is moved to TxtFormula's top and TxtFormula is hidden, so the bar panel takes
        ' the formula box's place.
        PnlBarre.Visible = True
        PnlBarre.Top = TxtFormula.Top
        TxtFormula.Visible = False

        ' Posizioni generali
        BtnOk.Top = PnlBarre.Top + PnlBarre.Height + 10
        LblBtnSottrai.Top = BtnOk.Top

        ' BtnOk stays disabled until UpdateConfirmState sees a value in ExpressionField other than
        ' the failure text.
        BtnOk.Enabled = False

        ' Do il focus al primo textbox
        TxtBoxNumero.Focus()
    End Sub

    Private Sub EvaluateOnKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles OrdineTextBox.KeyPress
        If Not IsNumeric(sender) Then
            sender = 0
        End If
        Try
            ' The number typed in TxtBoxNumero is the key into _cache. If the text is empty or not
            ' a whole number, if the key is missing, or if the value is not numeric, the
            ' conversion throws and the Catch branch runs.
            Dim peso As Double = CDbl(_cache(CInt(TxtBoxNumero.Text)))
            ' The expression text is built from fixed pieces, the looked-up value and the three
            ' dimension fields. A character replacement is then applied, the same one CommitEntry
            ' applies to formulas, before NCalc parses the text.
            Dim eB As NCalc.Expression = New NCalc.Expression(Replace(StringDecoder.Decode(-413562003) & peso.ToString & StringDecoder.Decode(-413562065) & LblArea.Text & StringDecoder.Decode(-413562065) & TextBoxLung.Text & StringDecoder.Decode(-413562065) & TxtHeight.Text & StringDecoder.Decode(-413563225), StringDecoder.Decode(-413561236), StringDecoder.Decode(-413575971), 1, -1, CompareMethod.Binary))
            ' The result is rounded to two decimals, so for example 1.23456 is shown as 1.23.
            ExpressionField.Text = CStr(Math.Round(eB.Evaluate, 2))
        Catch ex As Exception
            ' Any failure in lookup, parsing or evaluation leaves the shared failure text in
            ' ExpressionField, which UpdateConfirmState treats as "no result".
            ExpressionField.Text = StringDecoder.Decode(-413571326)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same calculation as EvaluateOnKeyPress when the selection in OrdineTextBox changes.
    ''' </summary>
    Private Sub RecalculateOnClick(ByVal sender As Object, ByVal e As EventArgs) Handles OrdineTextBox.SelectedIndexChanged
        If Not IsNumeric(sender) Then
            sender = 0
        End If
        Try
            Dim peso As Double = CDbl(_cache(CInt(TxtBoxNumero.Text)))
            Dim eB As NCalc.Expression = New NCalc.Expression(Replace(StringDecoder.Decode(-413562003) & peso.ToString & StringDecoder.Decode(-413562065) & LblArea.Text & StringDecoder.Decode(-413562065) & TextBoxLung.Text & StringDecoder.Decode(-413562065) & TxtHeight.Text & StringDecoder.Decode(-413563225), StringDecoder.Decode(-413561236), StringDecoder.Decode(-413575971), 1, -1, CompareMethod.Binary))
            ExpressionField.Text = CStr(Math.Round(eB.Evaluate, 2))
        Catch ex As Exception
            ExpressionField.Text = StringDecoder.Decode(-413571326)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same calculation whenever any of the three dimension text boxes changes.
    ''' </summary>
    Private Sub RecalculateOnTextChanged2(ByVal sender As Object, ByVal e As EventArgs) Handles SottoContoTextBox.TextChanged, ContoBilancio.TextChanged, TextBoxSottoConto.TextChanged
        If Not IsNumeric(sender) Then
            sender = 0
        End If
        Try
            Dim peso As Double = CDbl(_cache(CInt(TxtBoxNumero.Text)))
            Dim eB As NCalc.Expression = New NCalc.Expression(Replace(StringDecoder.Decode(-413562003) & peso.ToString & StringDecoder.Decode(-413562065) & LblArea.Text & StringDecoder.Decode(-413562065) & TextBoxLung.Text & StringDecoder.Decode(-413562065) & TxtHeight.Text & StringDecoder.Decode(-413563225), StringDecoder.Decode(-413561236), StringDecoder.Decode(-413575971), 1, -1, CompareMethod.Binary))
            ExpressionField.Text = CStr(Math.Round(eB.Evaluate, 2))
        Catch ex As Exception
            ExpressionField.Text = StringDecoder.Decode(-413571326)
        End Try
    End Sub

    ''' <summary>
    ''' Owner-draw handler that centres each item of OrdineTextBox. An Index of -1 means there is no
    ''' item to draw, so nothing is drawn.
    ''' </summary>
    Private Sub DrawItemText(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles OrdineTextBox.DrawItem
        If (e.Index >= 0) Then

            ' Draw the text for each string.
            Using sf As StringFormat = New StringFormat() With {.Alignment = StringAlignment.Center}
                ' sender is typed Object, so Items is resolved late-bound at run time.
                e.Graphics.DrawString(sender.Items(e.Index).ToString(), e.Font, Brushes.Black, e.Bounds, sf)
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Runs the same calculation when focus leaves a dimension box, so the value is current even if
    ''' no text event fired.
    ''' </summary>
    Private Sub RecalculateOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles SottoContoTextBox.Leave, ContoBilancio.Leave, TextBoxSottoConto.Leave
        If Not IsNumeric(sender) Then
            sender = 0
        End If
        Try
            Dim peso As Double = CDbl(_cache(CInt(TxtBoxNumero.Text)))
            Dim eB As NCalc.Expression = New NCalc.Expression(Replace(StringDecoder.Decode(-413562003) & peso.ToString & StringDecoder.Decode(-413562065) & LblArea.Text & StringDecoder.Decode(-413562065) & TextBoxLung.Text & StringDecoder.Decode(-413562065) & TxtHeight.Text & StringDecoder.Decode(-413563225), StringDecoder.Decode(-413561236), StringDecoder.Decode(-413575971), 1, -1, CompareMethod.Binary))
            ExpressionField.Text = CStr(Math.Round(eB.Evaluate, 2))
        Catch ex As Exception
            ExpressionField.Text = StringDecoder.Decode(-413571326)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ToggleEnabledByText, this tests ExpressionField, the field the bar calculation writes
    ''' to.
    ''' </summary>
    Private Sub UpdateConfirmState(ByVal sender As Object, ByVal e As EventArgs) Handles DescrizioneBilancio.TextChanged
        ' Controllo se conviene abilitare il tasto +
        If ExpressionField.Text <> StringDecoder.Decode(-413571326) Then

            BtnOk.Enabled = True
        Else

            BtnOk.Enabled = False
        End If
    End Sub

    Private Sub DoNothing(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

#End Region

#Region "Conferma Computo"

    ''' <summary>
    ''' Comando che scrive l'oggetto misurato con le funzioni da noi inserite
    ''' </summary>
    Private Sub CommitEntry(ByVal sender As Object, ByVal e As EventArgs) Handles idEstrattoContoTextBox.Click

        ' Nascondo il pannello informativo
        GpBoxFormula.Visible = False

        'Creo la stringa da inviare come formula
        Dim strFormula As String = Replace(TxtFormula.Text, StringDecoder.Decode(-413561236), StringDecoder.Decode(-413575971), 1, -1, CompareMethod.Binary)

        ' Each branch below is chosen by comparing PendingOperation with a decoded key. A
        ' successful branch stores that same key in CachedText, writes TextBoxLungh and appends to
        ' rtbComputo. Any exception is swallowed, so a failed branch changes nothing and leaves
        ' the panel hidden.
        If PendingOperation = StringDecoder.Decode(-413562869) Then

            Try

                ' An empty formula commits nothing. The text appended to rtbComputo is the formula
                ' as typed, not the replaced strFormula that was evaluated.
                If TxtFormula.Text <> String.Empty Then

                    Dim formula As NCalc.Expression = New NCalc.Expression(strFormula)

                    ' NCalc's result is rounded to two decimals and assigned to the text box
                    ' through implicit conversion.
                    TextBoxLungh.Text = Math.Round(formula.Evaluate, 2)

                    rtbComputo.Text = rtbComputo.Text & StringDecoder.Decode(-413562841) & TxtFormula.Text & StringDecoder.Decode(-413562616)

                    CachedText = StringDecoder.Decode(-413562869)

                    TextBoxLungh.Focus()
                End If

            Catch ex As Exception
            End Try

        ElseIf PendingOperation = StringDecoder.Decode(-413562809) Then

            Try

                ' The result is copied from TxtRisultato as shown, with no re-evaluation.
                TextBoxLungh.Text = TxtRisultato.Text

                ' Aggiungo il valore al testo di misurazione
                rtbComputo.Text = rtbComputo.Text & StringDecoder.Decode(-413562801) & TextBoxBer.Text & StringDecoder.Decode(-413561935) & TextBoxCat.Text & StringDecoder.Decode(-413561935) & TextBoxAltezza.Text & StringDecoder.Decode(-413562616)

                CachedText = StringDecoder.Decode(-413562809)

                TextBoxLungh.Focus()

            Catch ex As Exception
            End Try

        ElseIf PendingOperation = StringDecoder.Decode(-413561925) Then

            Try

                TextBoxLungh.Text = TxtRisultato.Text

                ' Like the previous branch but with its own separators, and with no closing piece
                ' after TextBoxAltezza.
                rtbComputo.Text = rtbComputo.Text & StringDecoder.Decode(-413561949) & TextBoxBer.Text & StringDecoder.Decode(-413561870) & TextBoxCat.Text & StringDecoder.Decode(-413561862) & TextBoxAltezza.Text

                CachedText = StringDecoder.Decode(-413561925)

                TextBoxLungh.Focus()

            Catch ex As Exception
            End Try

        ElseIf PendingOperation = StringDecoder.Decode(-413561877) Then

            Try

                If TxtFormula.Text <> String.Empty Then
                    ' The formula is taken as a diameter. For example, 4 gives radius 2 and area
                    ' 12.57. As in the other branches, an evaluation error commits nothing.
                    Dim raggio As Double = CDbl((New NCalc.Expression(strFormula)).Evaluate() / 2)
                    ' The constant is pi as stored in a Single. It agrees with Math.PI to about
                    ' seven digits, so after rounding to two decimals a difference shows only for
                    ' large diameters.
                    TextBoxLungh.Text = CStr(Math.Round(raggio * raggio * 3.1415927410125732, 2))

                    rtbComputo.Text = rtbComputo.Text & StringDecoder.Decode(-413562093) & TxtFormula.Text & StringDecoder.Decode(-413562616)

                    CachedText = StringDecoder.Decode(-413561877)

                    TextBoxLungh.Focus()
                End If

            Catch ex As Exception
            End Try

            ' Barre
        ElseIf PendingOperation = StringDecoder.Decode(-413562061) Then

            Try

                ' The value was computed earlier by the recalculation handlers, so if the last
                ' evaluation failed, this copies the failure text.
                TextBoxLungh.Text = ExpressionField.Text

                ' Aggiungo lo specchietto sulle misurazioni effettuati
                rtbComputo.Text = rtbComputo.Text & StringDecoder.Decode(-413562053) & Chr(248) & TxtBoxNumero.Text & StringDecoder.Decode(-413562623) & LblArea.Text & StringDecoder.Decode(-413562065) & TextBoxLung.Text & StringDecoder.Decode(-413562065) & TxtHeight.Text & StringDecoder.Decode(-413562616)

                CachedText = StringDecoder.Decode(-413562061)

                TextBoxLungh.Focus()

            Catch ex As Exception
            End Try
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Starts the program only when no process with the decoded name is running. If the start
    ''' fails, the exception is swallowed and nothing is shown.
    ''' </summary>
    Private Sub LaunchIfNotRunning(ByVal sender As Object, ByVal e As EventArgs) Handles idTipoProprietaTextBox.Click
        Try
            If Process.GetProcessesByName(StringDecoder.Decode(-413562960)).Count() <= 0 Then
                Process.Start(New ProcessStartInfo() With {.FileName = StringDecoder.Decode(-413562971)})
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces this code's rows in ColumnTable with the valid grid rows. Old rows are removed only
    ''' when the table's last row carries the SAL number (Button7). In that case everything from the first row with
    ''' that code to the end is deleted, so a code's rows are expected to sit together at the tail.
    ''' </summary>
    Public Function SaveGridRows() As Object
        Dim r, riga, i As Integer
        Dim quartoValore As String
        Dim totale, j As Integer
        Dim primoValore, secondoValore, terzoValore As String
        ' inizio defaults to the row count, so when the last row does not carry this code the
        ' delete loop below runs zero times.
        Dim inizio As Integer = GridEditorForm.ColumnTable.Rows.Count
        totale = GridEditorForm.ColumnTable.Rows.Count

        If totale > 0 Then
            ' The last row matches here, so the search below always stops at or before index
            ' totale-1 and never reaches its inclusive upper bound.
            If GridEditorForm.ColumnTable.Rows(totale - 1)(StringDecoder.Decode(-413593639)) = Button7.Text Then
                For j = 0 To GridEditorForm.ColumnTable.Rows.Count
                    If GridEditorForm.ColumnTable.Rows(j)(StringDecoder.Decode(-413593639)) = Button7.Text Then
                        inizio = j
                        Exit For
                    End If
                Next
            End If

            ' Each pass deletes the row at index i and then steps i back, so the same index is
            ' used again as Delete removes rows and later rows move down. totale drops by one per
            ' delete and the loop ends when it meets i. For example, with 10 rows and inizio 7,
            ' index 7 is deleted three times.
            For i = inizio To totale
                If totale = i Then
                    Exit For
                End If
                GridEditorForm.ColumnTable.Rows(i).Delete()
                totale = totale - 1
                i = i - 1
            Next
        End If

        ' New rows are written by index starting at the table's current count, which relies on
        ' Rows.Add appending at the end; riga moves forward only when a row is added.
        riga = GridEditorForm.ColumnTable.Rows.Count

        ' Grid rows are read from index 1, so row 0 of DgvRighe is never copied.
        For r = 1 To DgvRighe.Rows.Count - 1
            ' A row is copied only when its flag cell equals the decoded value and its quantity
            ' cell is filled and greater than zero. AndAlso stops at the first false test, so the
            ' later tests on the quantity cell do not run for an empty cell.
            If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413594229)).Value.ToString() = StringDecoder.Decode(-413575833) AndAlso DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value IsNot Nothing AndAlso DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value.ToString() <> String.Empty AndAlso DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value > 0 Then
                GridEditorForm.ColumnTable.Rows.Add()
                ' Every copied row is tagged with Button7.Text, which is the code the deletion
                ' above looks for on the next save.
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413593639)) = Button7.Text
                ' CDate parses TxtData with the current culture. There is no Try here, so a date
                ' that cannot be parsed throws back to SaveAndRefresh.
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413593620)) = CDate(TxtData.Text)
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413583929)) = DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413583929)).Value
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413583926)) = DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413583926)).Value
                ' The source column here has a different name from the target column, unlike the
                ' neighbouring copies.
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413583890)) = DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413574715)).Value
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413594343)) = DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413594343)).Value

                ' A numeric value is stored rounded to two decimals. Otherwise, unless it equals
                ' one of the two decoded texts, only the text before the first separator is
                ' converted. If neither case applies, the column keeps its default.
                If IsNumeric(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584025)).Value) Then
                    GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584025)) = Math.Round(CDbl(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                ElseIf DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing And DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197) And DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079) Then
                    GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584025)) = CDbl(Split(CStr(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413579079), -1, CompareMethod.Binary)(0))
                End If

                ' Each of the four factor cells falls back to 1 when empty, so a missing factor
                ' does not change the product.
                If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584043)).Value.ToString() = String.Empty Then
                    primoValore = 1
                Else
                    primoValore = CStr(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584043)).Value)
                End If
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584043)) = primoValore

                If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584075)).Value.ToString() = String.Empty Then
                    secondoValore = 1
                Else
                    secondoValore = CStr(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584075)).Value)
                End If
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584075)) = secondoValore

                If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584091)).Value.ToString() = String.Empty Then
                    terzoValore = 1
                Else
                    terzoValore = CStr(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584091)).Value)
                End If
                GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584091)) = terzoValore

                If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584124)).Value.ToString() = String.Empty Then
                    quartoValore = 1
                Else
                    quartoValore = CStr(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584124)).Value)
                End If

                ' An empty control cell skips every conversion, and the factor and quantity are
                ' stored as they are.
                If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413579106)).Value.ToString() <> String.Empty Then
                    ' AndAlso binds tighter than Or, so this reads (numeric AndAlso not 100) Or
                    ' Nothing; a non-numeric value is never compared with 100.
                    If IsNumeric(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413579106)).Value) AndAlso DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413579106)).Value <> 100 Or DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413579106)).Value Is Nothing Then
                        ' quartoValore is already "1" when its cell was empty, so CDbl always has
                        ' text to convert here.
                        If quartoValore.Contains(StringDecoder.Decode(-413571897)) Then
                            ' The marker is stripped and the text trimmed before CDbl.
                            GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584124)) = CDbl(Trim(Replace(quartoValore, StringDecoder.Decode(-413571897), String.Empty, 1, -1, CompareMethod.Binary)))
                        Else
                            GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584124)) = CDbl(quartoValore)
                        End If

                        ' The quantity gets the same marker removal as the factor before
                        ' conversion.
                        If DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value.ToString().Contains(StringDecoder.Decode(-413571897)) Then
                            GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584056)) = CDbl(Trim(Replace(CStr(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value), StringDecoder.Decode(-413571897), String.Empty, 1, -1, CompareMethod.Binary)))
                        Else
                            GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584056)) = CDbl(DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value)
                        End If
                    Else
                        ' A control value of exactly 100 keeps the raw factor and quantity, as the
                        ' empty case does.
                        GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584124)) = quartoValore
                        GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584056)) = DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value
                    End If
                Else
                    GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584124)) = quartoValore
                    GridEditorForm.ColumnTable.Rows(riga)(StringDecoder.Decode(-413584056)) = DgvRighe.Rows(r).Cells(StringDecoder.Decode(-413584056)).Value
                End If

                ' The target index moves forward only for rows that passed the filter, which keeps
                ' it in step with the rows Rows.Add appended.
                riga = riga + 1
            End If
        Next
    End Function

End Class
