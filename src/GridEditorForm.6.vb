' Drives the editor form's detail fields and grid. RefreshDetails either fills the entry fields
' from the current grid row or clears them for a new entry, then sets which fields can be edited.
' Panel1's mouse handlers drag the lb_dragdrop label around, kept inside the grid, using a grab
' offset saved on mouse down. Enter handlers save the code and amount text into SourcePath and
' TargetPath. Leaving the amount field with a changed value marks MainForm2's data as changed and
' runs RecalculateRows, which rewrites the amounts for the group of rows around the current cell.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms

Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CurrentRowIndex must point at an existing row in both modes, because the percentage-column
    ''' check after the If reads that row even when adding.
    ''' </summary>
    Public Sub RefreshDetails()
        lb_importo.Text = StringDecoder.Decode(-413571326)
        DGV.Enabled = False
        cmd_stamp_ok.Visible = False
        ' Centres the label on the form; for example, a form height of 600 and a label height of
        ' 40 give a Top of 300 - 20 = 280.
        lb_dragdrop.Top = CInt(Me.Height / 2 - lb_dragdrop.Height / 2)
        lb_dragdrop.Left = CInt(Me.Width / 2 - lb_dragdrop.Width / 2)
        If IsAddMode Then
            txt_beneficiario.Text = String.Empty
            txt_data_registrazione.Text = String.Empty
            txtprotocollo.Text = String.Empty
            txt_progressivo.Text = String.Empty
            txt_Numero_Doc.Text = String.Empty

            txt_DATA_DOCUMENTO.Text = String.Empty
            txt_cassa.Text = String.Empty
            txt_banca.Text = String.Empty
            txt_note.Text = String.Empty
            txt_Iva.Text = String.Empty
            txt_riferimento.Text = String.Empty
            txt_descrizione.Text = String.Empty
            ' Only a row at index 1 or above can pre-fill txt_conto, and only when its type cell
            ' equals the decoded value; otherwise the account starts empty.
            If CurrentRowIndex >= 1 Then
                If DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                    txt_conto.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).Value)
                Else
                    txt_conto.Text = String.Empty
                End If
            Else
                txt_conto.Text = String.Empty
            End If
            ' Nothing here disables check_solo_voci, so when the account stays empty the checkbox
            ' keeps whatever state it already had.
            If Len(txt_conto.Text) > 0 Then
                check_solo_voci.Enabled = True
            End If

            txt_Numero_Doc.Enabled = False
        Else
            ' Edit mode copies the row's cells as text. lb_importo shows the amount column through
            ' FormatCurrency, and RecalculateRows writes that same column.
            txt_conto.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).Value)
            txt_beneficiario.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584124)).Value)
            txt_data_registrazione.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584075)).Value)
            txtprotocollo.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584091)).Value)
            txt_progressivo.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584043)).Value)
            txt_Numero_Doc.Text = CStr(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584037)).Value)
            lb_importo.Text = FormatCurrency(DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value)
            check_solo_voci.Enabled = True
            txt_beneficiario.Enabled = True
            txt_data_registrazione.Enabled = True
            txtprotocollo.Enabled = True
            txt_progressivo.Enabled = True
            txt_quantita.Enabled = True
            txt_unita.Enabled = True
            txt_prezzo.Enabled = True
            txt_sconto.Enabled = True
            txt_aliquota.Enabled = True
            txt_totale.Enabled = True
        End If

        ' RecalculateRows fills this column with txt_percentuale's text. When it is empty, the
        ' registration fields stay editable. When it holds text, those fields plus quantity,
        ' price, discount and total are locked, and only txt_unita and txt_aliquota stay editable.
        If DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value.ToString = String.Empty Then
            SetTextColumn15.Text = StringDecoder.Decode(-413562377) + txt_codice.Text + StringDecoder.Decode(-413562385) + txt_importo.Text + StringDecoder.Decode(-413562623) + txt_voce.Text + StringDecoder.Decode(-413562616)
            txt_data_registrazione.Enabled = True
            txtprotocollo.Enabled = True
            txt_progressivo.Enabled = True
            SetTextColumn08.Text = StringDecoder.Decode(-413567084)
        Else
            SetTextColumn15.Text = StringDecoder.Decode(-413562377) + txt_codice.Text + StringDecoder.Decode(-413562576) + DGV.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value.ToString + StringDecoder.Decode(-413562560)
            SetTextColumn08.Text = StringDecoder.Decode(-413565326)
            txt_data_registrazione.Enabled = False
            txtprotocollo.Enabled = False
            txt_progressivo.Enabled = False
            txt_quantita.Enabled = False
            txt_unita.Enabled = True
            txt_prezzo.Enabled = False
            txt_sconto.Enabled = False
            txt_aliquota.Enabled = True
            txt_totale.Enabled = False
        End If

        txt_conto.Focus()
    End Sub

    Private Sub HandleIgnoredEvent(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub OnDragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)

    End Sub

    Private Sub OnDragEnd(sender As Object, e As System.EventArgs) Handles Panel1.MouseUp
        If IsEditing Then
            IsEditing = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub OnDragStart(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The grab point inside Panel1 is kept in EditRowIndex and PageNumber, so OnDragMove
            ' can keep the label under that same point.
            EditRowIndex = e.X
            PageNumber = e.Y
            IsEditing = True
            Me.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub OnDragMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If IsEditing Then
            ' Worked example: a grab offset of (10,5) and a mouse at (200,150) in the parent's
            ' client coordinates place the label at (190,145).
            Dim pt As System.Drawing.Point = lb_dragdrop.Parent.PointToClient(MousePosition)
            lb_dragdrop.Left = pt.X - EditRowIndex
            lb_dragdrop.Top = pt.Y - PageNumber
            ' The right and bottom edges are clamped first and the left and top edges last, so a
            ' label bigger than the grid ends up aligned to the grid's left and top. Example: Left
            ' 190 with Width 120 against a grid spanning 0–300 gives 310 > 300, so Left becomes
            ' 180.
            If lb_dragdrop.Left + lb_dragdrop.Width > DGV.Left + DGV.Width Then
                lb_dragdrop.Left = DGV.Left + DGV.Width - lb_dragdrop.Width
            End If

            If lb_dragdrop.Top + lb_dragdrop.Height > DGV.Top + DGV.Height Then
                lb_dragdrop.Top = DGV.Top + DGV.Height - lb_dragdrop.Height
            End If

            If lb_dragdrop.Left < DGV.Left Then lb_dragdrop.Left = DGV.Left
            If lb_dragdrop.Top < DGV.Top Then lb_dragdrop.Top = DGV.Top
        End If

    End Sub

    ' Not joined to Box2.CellValueChanged: it reads a hidden column before it marks the data changed,
    ' so every cell write (sums, moves, pastes) threw.
    Private Sub OnCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        ' col_new is a Boolean stored in an Object. The comparison matches only the account
        ' column, so ClearGroupStatus runs only for edits to that column, on rows whose lowercased
        ' type matches and whose account differs from ReportTitle.
        Dim col_new As Object = (LCase(DGV.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413594343))
        Dim zzz As Object = LCase(DGV.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value)
        If col_new And zzz = StringDecoder.Decode(-413579115) AndAlso DGV.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).Value <> ReportTitle Then
            ClearGroupStatus()
        End If
        ' DataChanged is set on every call, whichever column changed.
        AppContext.Forms.MainForm2.DataChanged = True
    End Sub

    Private Sub OnPanelPaint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub HideNotice(sender As Object, e As EventArgs)
        lstWidget.Visible = False
    End Sub

    Private Sub OnCodeEnter(sender As Object, e As EventArgs) Handles CampoDescrizione.Enter
        SourcePath = txt_codice.Text
    End Sub

    Private Sub HighlightCodeOnEnter(sender As Object, e As EventArgs) Handles CampoDescrizione.Enter
        ' CallByName sets a property, named by a decoded string, on whichever control raised
        ' Enter. Because this is late-bound, it works with any sender type that exposes that
        ' property.
        CallByName(sender, StringDecoder.Decode(-413561269), CallType.Let, Color.Yellow)
    End Sub

    Private Sub OnCodeKeyDown(sender As Object, e As KeyEventArgs) Handles CampoDescrizione.KeyDown
        ' And evaluates both operands. Focus moves to the grid only on Enter and only when a cell
        ' is current.
        If e.KeyCode = Keys.Enter And DGV.CurrentCell IsNot Nothing Then DGV.Focus()
    End Sub

    Private Sub OnAmountEnter(sender As Object, e As EventArgs) Handles CampoImmagine.Enter
        ' The amount text as it was on entry is kept so OnAmountLeave can skip recalculation when
        ' the value did not change.
        TargetPath = txt_importo.Text
    End Sub

    Private Sub HighlightAmountOnEnter(sender As Object, e As EventArgs) Handles CampoImmagine.Enter
        CallByName(sender, StringDecoder.Decode(-413561269), CallType.Let, Color.Yellow)
    End Sub

    Private Sub OnAmountKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CampoImmagine.KeyDown
        If e.KeyCode = Keys.Enter And DGV.CurrentCell IsNot Nothing Then DGV.Focus()
    End Sub

    Private Sub OnAmountLeave(sender As Object, e As EventArgs) Handles CampoImmagine.Leave
        ' RecalculateRows starts from DGV.CurrentCell.RowIndex, so nothing is recalculated without
        ' a current cell.
        If Not DGV.CurrentCell Is Nothing Then
            If txt_importo.Text = TargetPath Then Exit Sub
            AppContext.Forms.MainForm2.DataChanged = True
            RecalculateRows()
        End If
    End Sub

    ''' <summary>
    ''' Applies the amount and percentage in txt_importo and txt_percentuale to a block of rows. The
    ''' block runs forward from the current row to the next row of the decoded type, then backward
    ''' to the nearest such row above. Every visited row gets its amount recomputed and the
    ''' percentage text stamped into it.
    ''' </summary>
    Public Sub RecalculateRows()
        ' IsNumeric and CDbl accept the currency-formatted text in the current culture, so
        ' formatting before parsing still yields the number.
        If IsNumeric(txt_importo.Text) Then txt_importo.Text = FormatCurrency(txt_importo.Text, 2)
        Dim valueC As Double
        Dim lookIND As Integer
        Dim Ind_Vuoto As Boolean
        If IsNumeric(txt_importo.Text) Then
            valueC = CDbl(txt_importo.Text)
        Else
            valueC = 0
            txt_importo.Text = String.Empty
        End If

        Dim valueZ As Double
        ' A fixed decoded substring is removed before parsing. Non-numeric input falls back to 100
        ' and blanks the box.
        If IsNumeric(Trim(Replace(txt_percentuale.Text, StringDecoder.Decode(-413579079), String.Empty))) Then
            valueZ = CDbl(Trim(Replace(txt_percentuale.Text, StringDecoder.Decode(-413579079), String.Empty)))
        Else
            valueZ = 100
            txt_percentuale.Text = String.Empty
        End If
        Dim paragragh As String = String.Empty
        paragragh = txt_codice.Text
        lookIND = DGV.CurrentCell.RowIndex
        Ind_Vuoto = False
        Dim NewvalD As Integer = 0
        ' Trace: with current row 5 of the decoded type, rows 6–7 of other types and row 8 of that
        ' type, rows 5–7 are processed. Row 8 ends the loop, through the first test if its code
        ' differs and through the inner test if it matches.
        For NewvalD = lookIND To DGV.Rows.Count - 1
            If Not (DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413583877)).Value = paragragh Or DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115)) Then
                Exit For
            ElseIf DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) And Ind_Vuoto = False Then
                Ind_Vuoto = True
            Else
                Ind_Vuoto = True
                If DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                    Exit For
                End If
            End If

            ' An empty factor cell gets the same decoded default text that RefreshDetails puts in
            ' lb_importo.
            If DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413584037)).Value = String.Empty Then
                DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413584037)).Value = StringDecoder.Decode(-413571326)
            End If

            Select Case (LCase(DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413594229)).Value))
                Case StringDecoder.Decode(-413575833)
                    ' The row's old percentage cell decides the formula, because it is overwritten
                    ' only later in the same iteration. Example: factor 2 and amount 15 give 30;
                    ' with a percentage present and valueZ 20, the result is 2 * 20 / 100 = 0.4.
                    If DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                        DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413575011)).Value = DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413584037)).Value * valueC
                    Else
                        DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413575011)).Value = (DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413584037)).Value * valueZ) / 100
                    End If
            End Select

            ' Only rows whose code equals txt_codice receive the formatted amount.
            If DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413583877)).Value = paragragh Then
                DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413584025)).Value = FormatCurrency(valueC, 2)
            End If
            DGV.Rows(NewvalD).Cells(StringDecoder.Decode(-413579106)).Value = txt_percentuale.Text
        Next NewvalD

        Ind_Vuoto = False

        Dim NewvalA As Integer = 0
        ' The upward pass visits the starting row again, after the forward pass has already
        ' written txt_percentuale's text into that row. Its amount is therefore recomputed with
        ' the percentage formula unless that text is empty.
        For NewvalA = lookIND To 0 Step -1
            ' The walk stops at a row of the decoded type whose code differs. It stops at once if
            ' the starting row itself is of that type, and after one row of that type has been
            ' processed, because the flag is then already set.
            If Not (DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) Or DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413583877)).Value = paragragh) OrElse Not (DGV.Rows(lookIND).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) And Ind_Vuoto = False) Then
                Exit For
            End If
            Select Case (LCase(DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413594229)).Value))
                Case StringDecoder.Decode(-413575833)
                    If DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413584037)).Value = String.Empty Then
                        DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413584037)).Value = StringDecoder.Decode(-413571326)
                    End If

                    If DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                        DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413575011)).Value = DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413584037)).Value * valueC
                    Else
                        DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413575011)).Value = (DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413584037)).Value * valueZ) / 100
                    End If
            End Select

            ' Setting the flag here lets the next iteration's exit test end the walk, so the
            ' group's row of that type is the last one changed.
            If DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                Ind_Vuoto = True
            End If

            If DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413583877)).Value = paragragh Then
                DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413584025)).Value = FormatCurrency(valueC, 2)
            End If
            ' Every visited row, whatever its type, gets the current percentage text. That text
            ' then decides the formula on later recalculations and in RefreshDetails.
            DGV.Rows(NewvalA).Cells(StringDecoder.Decode(-413579106)).Value = txt_percentuale.Text
        Next NewvalA
    End Sub
End Class
