' Keeps the detail panel and the grid Griglia in step. Selecting a row copies its cells into the
' panel's text boxes and labels, and SaveCurrentRow writes the panel back into the row at
' CurrentRowIndex. Both directions follow one rule set by the UDM cell. When UDM holds text, the
' quantity box is cleared and disabled and the unit box is enabled; on save, that row's Analisi
' cell is cleared and its Importo is shown as currency. The drag handlers let a dragged string
' become the current cell's value.
Imports ClsNewExcel3
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.ReportingServices
Imports Microsoft.Reporting.WinForms

Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the dropped text into the grid's current cell, which need not be the cell under the
    ''' drop point.
    ''' </summary>
    Private Sub OnCellDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim ss As String
        ss = e.Data.GetData(GetType(System.String))
        Griglia.CurrentCell.Value = ss
    End Sub

    ''' <summary>
    ''' Setting the effect to None for data that is not a string makes the cursor refuse the drop,
    ''' so OnCellDragDrop is not raised for it.
    ''' </summary>
    Private Sub OnCellDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(System.String)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Fills the detail panel from the row of the first selected cell. The steps after the Codice
    ''' checks still run when Codice is blank, so the Manodopera buttons and the UDM-based enabling
    ''' are refreshed on every selection.
    ''' </summary>
    Private Sub OnRowSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Griglia.SelectedCells.Count > 0 Then

            If Griglia.SelectedCells(0).RowIndex >= 0 Then

                If Trim(Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value) <> "" Then
                    ' Marker codes clear the code, quantity, unit, number and series fields, while
                    ' the other labels keep their previous text.
                    If Trim(Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value) = "#" Or Trim(Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value) = " #" Or Trim(Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value) = "###########" Then
                        CodiceNew.Text = String.Empty
                        CodiceArticolo.Text = String.Empty
                        Quantita02.Text = String.Empty
                        UnitadiMisura.Text = String.Empty
                        NumeroLabel.Text = String.Empty
                        SerieLabel.Text = String.Empty

                    Else
                        ' se un elemento è vuoto non trasportarlo
                        If Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("CodiceNew").Value <> String.Empty Then

                            CodiceNew.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("CodiceNew").Value
                            CodiceArticolo.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value

                            Quantita02.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Descrizione").Value
                        Else

                            ' A row with no CodiceNew of its own borrows the code and description
                            ' from the nearest row above that has one. For example, selecting row
                            ' 5 when row 4 is empty and row 3 has a code stops the loop at i = 3.
                            ' On row 0 the loop does not run and the fields stay empty.
                            CodiceNew.Text = String.Empty
                            Dim i As Integer
                            i = Griglia.SelectedCells.Item(0).RowIndex
                            While Not (Len(CodiceNew.Text) > 0 Or i = 0)
                                i -= 1
                                CodiceNew.Text = Griglia.Rows(i).Cells("CodiceNew").Value
                                CodiceArticolo.Text = Griglia.Rows(i).Cells("Codice").Value
                                Quantita02.Text = Griglia.Rows(i).Cells("Descrizione").Value

                            End While

                        End If

                        If Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value = "SIC" Then
                            SicurezzaLabel.Text = "Costi per la sicurezza"

                        Else
                            SicurezzaLabel.Text = String.Empty
                        End If
                        NumeroLabel.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Numero").Value
                        SerieLabel.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Serie").Value
                        NuovaDescrizione.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("LavorazioneAggiuntiva").Value
                        DescrizioneAnalisi.Text = BaseTitle & Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value
                        ' Places the analysis label from the form's width, the grid's left edge
                        ' and the description box's width, so its position tracks the current form
                        ' size each time a row is selected.
                        DescrizioneAnalisi.Left = Me.Width - Griglia.Left - NuovaDescrizione.Width - 20
                        UnitadiMisura.Text = Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("UDM").Value
                    End If
                End If

                ' The Manodopera save buttons are enabled only while the selected row's code is S.
                If Trim(Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("Codice").Value) = "S" Then
                    Manodopera.OMButtonSalva.Enabled = True
                    Manodopera.OMButton1.Enabled = True
                Else
                    Manodopera.OMButtonSalva.Enabled = False
                    Manodopera.OMButton1.Enabled = False
                End If
            End If

            ' The two boxes are exclusive. A row with a UDM value keeps its unit and drops the
            ' quantity just copied from Descrizione, while a row with an empty UDM takes a
            ' quantity instead. A Nothing UDM leaves both boxes as they were.
            If Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("UDM").Value IsNot Nothing Then
                If Griglia.Rows(Griglia.SelectedCells.Item(0).RowIndex).Cells("UDM").Value = String.Empty Then
                    UnitadiMisura.Enabled = False
                    Quantita02.Enabled = True
                Else
                    Quantita02.Text = String.Empty
                    UnitadiMisura.Enabled = True
                    Quantita02.Enabled = False
                End If
            End If
        End If

        ' A numeric quantity is shown as currency with two decimals. A euro suffix is removed from
        ' the unit when what remains is numeric, so "5 €" becomes "5".
        If IsNumeric(Quantita02.Text) Then Quantita02.Text = FormatCurrency(Quantita02.Text, 2)

        If IsNumeric(Trim(Replace(UnitadiMisura.Text, " €", String.Empty))) Then UnitadiMisura.Text = Trim(Replace(UnitadiMisura.Text, " €", String.Empty))


    End Sub

    ''' <summary>
    ''' Writes the detail fields back into the current row.
    ''' </summary>
    Public Sub SaveCurrentRow()


        ' Reads the row's values first and then overwrites its cells from the panel. Any failure,
        ' such as CurrentRowIndex lying outside the rows, is reported to the user and logged with
        ' the form name instead of propagating.
        Try

            ' These run before any cell is touched, so the menu stays hidden and the grid enabled
            ' even when the save later fails.
            Menu004.Visible = False
            Griglia.Enabled = True

            Dim Quantita As String

            ' A quantity that is not numeric falls back to 1, so the check amount below can still
            ' be computed.
            If IsNumeric(Quantita02.Text) = True Then
                Quantita = Quantita02.Text
            Else
                Quantita = 1
            End If

            Dim Numero As String = Griglia.Rows(CurrentRowIndex).Cells("Numero").Value
            Dim Descrizione As String = Griglia.Rows(CurrentRowIndex).Cells("Descrizione").Value
            Dim Titolo As String = Griglia.Rows(CurrentRowIndex).Cells("Codice").Value
            Dim CodColonnaNord As String = Griglia.Rows(CurrentRowIndex).Cells("CodiceNew").Value
            Dim Riferimento As String = Griglia.Rows(CurrentRowIndex).Cells("Targato").Value
            Dim Progressivo As String = Griglia.Rows(CurrentRowIndex).Cells("ID").Value.ToString
            Dim Serie As String = Griglia.Rows(CurrentRowIndex).Cells("Serie").Value
            Dim Aliquota As String
            ' UDM is used as a percentage here. A value that is empty or not numeric counts as
            ' 100, which gives a factor of 1.
            If IsNumeric(Griglia.Rows(CurrentRowIndex).Cells("UDM").Value) Then
                Aliquota = Griglia.Rows(CurrentRowIndex).Cells("UDM").Value
            Else
                Aliquota = 100
            End If

            Dim NewAnalisiGrande As String = StatusText

            Dim TipoRilevamento As String = Griglia.Rows(CurrentRowIndex).Cells("LavorazioneAggiuntiva").Value
            Dim ErroreArticolo As String = Griglia.Rows(CurrentRowIndex).Cells("QT_MOV").Value
            Dim Articolo As String = Griglia.Rows(CurrentRowIndex).Cells("Codice").Value
            Dim QuantitaEsistente As String = Griglia.Rows(CurrentRowIndex).Cells("Quantita").Value
            Dim DescrizioneBreve As String = Griglia.Rows(CurrentRowIndex).Cells("DescrizioneBreve").Value

            Dim Prezzo02 As String = Prezzo.Text

            ' Clearing and locking CodiceNew means the selection handler will borrow the code from
            ' a row above the next time this row is selected.
            Griglia.Rows(CurrentRowIndex).Cells("CodiceNew").ReadOnly = True
            Griglia.Rows(CurrentRowIndex).Cells("CodiceNew").Value = String.Empty

            Griglia.Rows(CurrentRowIndex).Cells("Descrizione").ReadOnly = False
            Griglia.Rows(CurrentRowIndex).Cells("Descrizione").Style.WrapMode = DataGridViewTriState.True
            Griglia.Rows(CurrentRowIndex).Cells("Descrizione").Value = DescrizioneArticoloBox.Text
            Griglia.Rows(CurrentRowIndex).Cells("Descrizione").Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Griglia.Rows(CurrentRowIndex).Cells("Descrizione").Value = DescrizioneArticoloBox.Text
            Griglia.Rows(CurrentRowIndex).Cells("Importo").Value = ImportoArticolo.Text
            Griglia.Rows(CurrentRowIndex).Cells("Prezzo").Value = PrezzoArticolo.Text
            Griglia.Rows(CurrentRowIndex).Cells("TOTALE_G").Value = TotaleGlobale.Text
            Griglia.Rows(CurrentRowIndex).Cells("TOTALE_GRANDE").Value = TotaleGlobaleGrande.Text
            Griglia.Rows(CurrentRowIndex).Cells("Analisi").Value = Prezzo02
            Griglia.Rows(CurrentRowIndex).Cells("AnalisiGrande").Value = NewAnalisiGrande

            Try
                ' Multiplies quantity by price by percentage. For example, quantity 2, price 10
                ' and UDM 50 give 2 * 10 * 0.5 = 10. If Prezzo.Text is not numeric the conversion
                ' throws, and "***" is stored instead of aborting the save.
                Griglia.Rows(CurrentRowIndex).Cells("CONTROLLO_IMPORTI").Value = Quantita * Prezzo02 * (Aliquota / 100)
            Catch ex As Exception
                Griglia.Rows(CurrentRowIndex).Cells("CONTROLLO_IMPORTI").Value = "***"
            End Try

            ' Follows the same rule as the selection handler. Rows with a UDM value get no Analisi
            ' price; otherwise the price is reformatted as a number.
            If Griglia.Rows(CurrentRowIndex).Cells("Analisi").Value <> String.Empty Then
                If Griglia.Rows(CurrentRowIndex).Cells("UDM").Value <> String.Empty Then
                    Griglia.Rows(CurrentRowIndex).Cells("Analisi").Value = String.Empty
                Else
                    Griglia.Rows(CurrentRowIndex).Cells("Analisi").Value = FormatNumber(Griglia.Rows(CurrentRowIndex).Cells("Analisi").Value)

                End If
            End If
            ' Importo is shown as currency when UDM is set and as a plain number otherwise.
            If Griglia.Rows(CurrentRowIndex).Cells("Importo").Value <> String.Empty Then
                If Griglia.Rows(CurrentRowIndex).Cells("UDM").Value <> String.Empty Then
                    Griglia.Rows(CurrentRowIndex).Cells("Importo").Value = FormatCurrency(Griglia.Rows(CurrentRowIndex).Cells("Importo").Value)
                Else
                    Griglia.Rows(CurrentRowIndex).Cells("Importo").Value = FormatNumber(Griglia.Rows(CurrentRowIndex).Cells("Importo").Value)

                End If
            End If
        Catch ex As Exception
            ' The failure is written both to the activation log and to the error logger, so it is
            ' recorded after the message box is dismissed.
            MessageBox.Show("OPERAZIONE NON RIUSCITA.")
            Dim message As String = "OPERAZIONE NON RIUSCITA." & vbCrLf & Name
            ActivationState.WriteLogEntry(message)
            ErrorLogger.LogEvent(message, True)
        End Try
        Return
    End Sub

End Class
