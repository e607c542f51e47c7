Imports Microsoft.Reporting.WinForms

''' <summary>
''' Report viewer form whose logic runs once, in Load. It keeps no fields of its own; every
''' intermediate table and total lives in locals of that handler, and the viewer control
''' ReportViewer1 receives the result.
''' </summary>
Public NotInheritable Class ReportForm3

    Public Sub New()

        ' Chiamata richiesta da Progettazione.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs its stages in a fixed order: period scan, main pass building the processing table,
    ''' end-date totals, range total, totals up to the end date, DetailTable deductions,
    ''' per-progressive amounts before the range, then form texts. Later stages reuse dbCoeff_totpz
    ''' and dtVoci as earlier stages leave them, so moving a stage changes the results.
    ''' </summary>
    Private Sub ReportForm3_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Percentage coefficient of the item being processed; a nonzero value selects the
        ' percentage form of pricing wherever it is tested. It is not reset at the start of each
        ' item, so its last value from the main pass is still in force in the range-total loop
        ' further down.
        Dim dbCoeff_totpz As Double
        Dim dTotaleLavori As Double
        ' Flag written into each new processing row as 1 or 0; the end-date totals keep the rows
        ' flagged 1 apart from the others.
        Dim iCostantePositivoNegativo As Integer
        Dim drL0 As DataRow
        ' Deductions computed from the four percentage columns of MainForm2.DetailTable. Each
        ' stays 0 when its percentage is empty or zero in every row, and the final total then
        ' subtracts nothing for it.
        Dim dTotaleComPrecG1 As Double
        Dim dTotaleComPrecG2 As Double
        Dim dTotaleComPrecG3 As Double
        Dim dTotaleComPrecG4 As Double
        ' Progressive of the previous MainTable row in the period scan. It starts at 0, so a run
        ' of consecutive rows with the same progressive counts as one period.
        Dim iUltimoProgressivo As Integer

        ' Shows the DettaglioCantiere form and hides it straight away, so its Load handler has run
        ' before its text boxes are read at the end of this method. EntryEditForm is only hidden;
        ' its controls are still read below.
        My.Forms.DettaglioCantiere.Show()
        My.Forms.DettaglioCantiere.Visible = False
        My.Forms.DettaglioCantiere.Activate()
        My.Forms.EntryEditForm.Visible = False

        ' Row variable used for three roles: the MainTable rows in the period scan, each new
        ' processing row, and the dtL0 rows summed near the end.
        Dim dtAnteprimaVoce As DataRow

        ' Processing table that becomes the report's first data source. It first gets one column
        ' per header grid column, taken by name, and then the extra columns added below.
        Dim dtElaborazione As New DataTable()

        'Aggiungo le colonne identiche al dataset di partenza

        For iCounter As Integer = 0 To My.Forms.AnteprimaVoce.dgPrincipale.Columns.Count - 1

            ' Columns are added by name only, so they take the default string type.
            dtElaborazione.Columns.Add(My.Forms.AnteprimaVoce.dgPrincipale.Columns(iCounter).Name)

        Next

        For iCounter As Integer = 0 To My.Forms.AnteprimaVoce.dgPrincipale.Columns.Count - 1

            dtElaborazione.Columns(iCounter).ColumnName = My.Forms.AnteprimaVoce.dgPrincipale.Columns(iCounter).Name

        Next

        ' iNumeroDefault is the default value of two added columns. dTotale holds the running
        ' amount and is reset before each new row is built.
        Dim iNumeroDefault As Integer = 1
        Dim iNumberColum As Integer = 0
        Dim dbCoeff_totma As Double = 0
        Dim dTotale As Double = 0

        ' New cells in this column default to 1, and nothing below writes to it, so every
        ' processing row keeps 1 there.
        dtElaborazione.Columns.Add(StringDecoder.Decode(-413661613)).DefaultValue = iNumeroDefault

        ' Four numeric columns, each typed by the name resolved through Type.GetType, with a
        ' default of 0. Two of them hold the pair whose product the end-date totals add up, and
        ' the third holds dbCoeff_totma. The fourth is never written in this method, so it stays
        ' 0.
        dtElaborazione.Columns.Add(StringDecoder.Decode(-413655058))
        dtElaborazione.Columns(StringDecoder.Decode(-413655058)).DataType = Type.GetType(StringDecoder.Decode(-413660951))
        dtElaborazione.Columns(StringDecoder.Decode(-413655058)).DefaultValue = 0

        dtElaborazione.Columns.Add(StringDecoder.Decode(-413593673))
        dtElaborazione.Columns(StringDecoder.Decode(-413593673)).DataType = Type.GetType(StringDecoder.Decode(-413660951))
        dtElaborazione.Columns(StringDecoder.Decode(-413593673)).DefaultValue = 0

        dtElaborazione.Columns.Add(StringDecoder.Decode(-413655292))
        dtElaborazione.Columns(StringDecoder.Decode(-413655292)).DataType = Type.GetType(StringDecoder.Decode(-413660951))
        dtElaborazione.Columns(StringDecoder.Decode(-413655292)).DefaultValue = 0

        dtElaborazione.Columns.Add(StringDecoder.Decode(-413593651))
        dtElaborazione.Columns(StringDecoder.Decode(-413593651)).DataType = Type.GetType(StringDecoder.Decode(-413660951))
        dtElaborazione.Columns(StringDecoder.Decode(-413593651)).DefaultValue = 0

        ' The progressive column keeps the default string type, which is why its cells go through
        ' CInt whenever rows are ordered by progressive.
        dtElaborazione.Columns.Add(StringDecoder.Decode(-413593639))

        ' Date column; its cells receive the date text stored as the keys of dictDate.
        dtElaborazione.Columns.Add(StringDecoder.Decode(-413593620))
        dtElaborazione.Columns(StringDecoder.Decode(-413593620)).DataType = Type.GetType(StringDecoder.Decode(-413580828))

        ' The range limits come from the text of two EntryEditForm combo boxes through VB's
        ' implicit String-to-DateTime conversion. That conversion follows the current culture and
        ' throws InvalidCastException on text it cannot parse. The period scan treats both limits
        ' as inclusive.
        Dim dtDataDa As DateTime = My.Forms.EntryEditForm.GetChildComboBox.Text

        Dim dtDataA As DateTime = My.Forms.EntryEditForm.GetParentComboBox.Text

        ' dictDate maps each recorded period's date text to its progressive; intListArray holds
        ' the same progressives for membership tests in the main pass.
        Dim dictDate As New Dictionary(Of String, Integer)
        Dim intListArray As New List(Of Integer)

        ' Takes one progressive per run of consecutive MainTable rows, and only the first row of a
        ' run is tested against the date range. Each run in range is recorded. Dictionary.Add
        ' throws ArgumentException if two recorded runs have the same date text. For rows with
        ' progressives 3, 3, 4, all dated in range, two entries are added: one for 3 and one for
        ' 4.
        For Each dtAnteprimaVoce In GridEditorForm.MainTable.Rows

            If dtAnteprimaVoce(StringDecoder.Decode(-413593639)) <> iUltimoProgressivo Then

                If dtAnteprimaVoce(StringDecoder.Decode(-413593620)) >= dtDataDa And dtAnteprimaVoce(StringDecoder.Decode(-413593620)) <= dtDataA Then

                    dictDate.Add(dtAnteprimaVoce(StringDecoder.Decode(-413593620)).ToString(), CType(dtAnteprimaVoce(StringDecoder.Decode(-413593639)), Integer))
                    intListArray.Add(CType(dtAnteprimaVoce(StringDecoder.Decode(-413593639)), Integer))

                End If
                ' Updated at the start of every run, in range or not. A later run that repeats a
                ' progressive therefore counts as a new period only if another progressive came
                ' between them.
                iUltimoProgressivo = dtAnteprimaVoce(StringDecoder.Decode(-413593639))

            End If

        Next

        ' strExtCodiceVoce and strDescrizioneVoce carry across items and periods. If no header or
        ' change row matches an item, that item uses the code and description of the last matched
        ' one.
        Dim bSoloLavori As Boolean = False
        Dim strExtCodiceVoce As String = String.Empty
        Dim strDescrizioneVoce As String = String.Empty

        ' Main pass. For each recorded period it visits every MainTable row whose progressive is
        ' any recorded progressive, not only this period's, and writes those items under this
        ' period's progressive and date. The iCounter-th key and the iCounter-th value of dictDate
        ' are read as a pair.
        For iCounter As Integer = 0 To dictDate.Count - 1

            For Each drAnteprima As DataRow In GridEditorForm.MainTable.Rows

                If intListArray.Contains(CType(drAnteprima(StringDecoder.Decode(-413593639)), Integer)) Then

                    ' The item column's text, converted by ActivationState.gl_str_From_Html, is
                    ' tested for a fixed prefix. When the text starts with it, the header-based
                    ' row is skipped for this item, while the change-table rows below still apply.
                    If Not ActivationState.gl_str_From_Html(CType(drAnteprima(StringDecoder.Decode(-413583929)), String)).StartsWith(StringDecoder.Decode(-413560472)) Then

                        bSoloLavori = False

                    Else

                        bSoloLavori = True

                    End If

                    ' Looks the item up in the AnteprimaVoce header grid through late-bound reads
                    ' of cell values. Only rows whose marker cell equals a fixed value qualify,
                    ' and the first of those whose item cell equals this MainTable row's item
                    ' supplies the code, description, coefficients and flag. When none matches,
                    ' the values from the last matched item stay in force.
                    For Each drTestata As Object In My.Forms.AnteprimaVoce.dgPrincipale.Rows

                        If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) Then

                            If drAnteprima(StringDecoder.Decode(-413583929)) = CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) Then

                                strExtCodiceVoce = CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413583877)), StringDecoder.Decode(-413578911), CallType.Get)
                                strDescrizioneVoce = CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594343)), StringDecoder.Decode(-413578911), CallType.Get)
                                iCostantePositivoNegativo = CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get)

                                ' Three forms of pricing. A non-empty percentage column gives the
                                ' coefficient, and the price is the part before the separator. A
                                ' non-numeric price has a token stripped and is trimmed, and in
                                ' that case the percentage coefficient is cleared. A numeric price
                                ' clears the coefficient too.
                                If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413579106)), StringDecoder.Decode(-413578911), CallType.Get) <> String.Empty Then

                                    dbCoeff_totpz = CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413579106)), StringDecoder.Decode(-413578911), CallType.Get)
                                    ' The price text is split on the separator and its first part
                                    ' taken, so a price of 30 followed by the separator and more
                                    ' text gives dbCoeff_totma = 30. A first part that is not
                                    ' numeric makes the conversion to Double throw.
                                    dbCoeff_totma = CType(Split(CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get), StringDecoder.Decode(-413579079))(0), Double)

                                ElseIf Not IsNumeric(CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get)) Then

                                    dbCoeff_totpz = 0

                                    ' A price made of the separator alone leaves dbCoeff_totma at
                                    ' the previous item's value.
                                    If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get) <> StringDecoder.Decode(-413579079) Then

                                        ' Otherwise the token is removed and the rest trimmed
                                        ' before the implicit conversion to Double.
                                        dbCoeff_totma = Trim(Replace(CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get), StringDecoder.Decode(-413571897), String.Empty))

                                    End If

                                Else

                                    dbCoeff_totpz = 0
                                    dbCoeff_totma = CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413578911), CallType.Get)

                                End If

                                ' The flag cell is read again as a Boolean and stored as 1 or 0,
                                ' the form the end-date totals compare with 1.
                                If CType(CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get), Boolean) Then

                                    iCostantePositivoNegativo = 1

                                Else
                                    iCostantePositivoNegativo = 0

                                End If

                                Exit For

                            End If

                        End If

                    Next

                    ' Set when the processing table already holds a row with this period's
                    ' progressive, this code and this item. An item met again in MainTable, under
                    ' any recorded progressive, therefore adds no second row for the same period.
                    Dim bVenticinque As Boolean = False

                    For Each drDestinazione As Object In dtElaborazione.Rows

                        If drDestinazione(StringDecoder.Decode(-413593639)) = dictDate.Values(iCounter) And
                          drDestinazione(StringDecoder.Decode(-413583877)) = strExtCodiceVoce And
                          drDestinazione(StringDecoder.Decode(-413575812)) = drAnteprima(StringDecoder.Decode(-413583929)) Then

                            bVenticinque = True
                            Exit For

                        End If

                    Next

                    ' A row is built only when no such row exists and the item is not
                    ' prefix-marked. Its number column comes from
                    ' ActivationState.gl_int_Number_From_Str applied to the item text.
                    If Not bVenticinque And Not bSoloLavori Then

                        iNumberColum = ActivationState.gl_int_Number_From_Str(CType(drAnteprima(StringDecoder.Decode(-413583929)), String))

                        dtAnteprimaVoce = dtElaborazione.NewRow

                        dtAnteprimaVoce(StringDecoder.Decode(-413593639)) = dictDate.Values(iCounter)
                        dtAnteprimaVoce(StringDecoder.Decode(-413593620)) = dictDate.Keys(iCounter)
                        dtAnteprimaVoce(StringDecoder.Decode(-413575812)) = drAnteprima(StringDecoder.Decode(-413583929))
                        dtAnteprimaVoce(StringDecoder.Decode(-413583877)) = strExtCodiceVoce
                        dtAnteprimaVoce(StringDecoder.Decode(-413594343)) = strDescrizioneVoce
                        dtAnteprimaVoce(StringDecoder.Decode(-413574715)) = iNumberColum
                        dtAnteprimaVoce(StringDecoder.Decode(-413574906)) = iCostantePositivoNegativo

                        dTotale = 0

                        ' Carries the amount forward. Among rows already in the table with the
                        ' same code and item and a lower progressive, the last one in table order
                        ' supplies dTotale. It is read from the percentage amount column when
                        ' dbCoeff_totpz is nonzero, and from the other amount column otherwise.
                        ' With no earlier row, dTotale stays 0.
                        For Each drDestinazione As DataRow In dtElaborazione.Rows

                            If drDestinazione(StringDecoder.Decode(-413583877)) = strExtCodiceVoce And
                                drDestinazione(StringDecoder.Decode(-413575812)) = dtAnteprimaVoce(StringDecoder.Decode(-413575812)) And
                                CInt(drDestinazione(StringDecoder.Decode(-413593639))) < CInt(dtAnteprimaVoce(StringDecoder.Decode(-413593639))) Then

                                If dbCoeff_totpz <> 0 Then

                                    dTotale = drDestinazione(StringDecoder.Decode(-413593673))

                                Else

                                    dTotale = drDestinazione(StringDecoder.Decode(-413655058))

                                End If

                            End If

                        Next

                        ' Sums one MainTable column over the rows with this period's progressive
                        ' and this item, so repeated rows of the item within the period add
                        ' together.
                        Dim dMaterialeContrattoVoce As Double = 0

                        For Each drVoce As Object In GridEditorForm.MainTable.Rows

                            If drVoce(StringDecoder.Decode(-413593639)) = dictDate.Values(iCounter) And
                                drVoce(StringDecoder.Decode(-413583929)) = dtAnteprimaVoce(StringDecoder.Decode(-413575812)) Then

                                dMaterialeContrattoVoce += drVoce(StringDecoder.Decode(-413584056))

                            End If

                        Next

                        ' Percentage pricing sets the first amount column to 1 and the second to
                        ' the running amount plus this period's sum times the coefficient over
                        ' 100: with dTotale 100, a sum of 40 and a coefficient of 10, it holds
                        ' 104. Otherwise the first column holds 100 + 40 = 140 and the second
                        ' holds dbCoeff_totma, so the end-date product is 140 times dbCoeff_totma.
                        If dbCoeff_totpz <> 0 Then

                            dtAnteprimaVoce(StringDecoder.Decode(-413655058)) = 1
                            dtAnteprimaVoce(StringDecoder.Decode(-413593673)) = dTotale + ((dMaterialeContrattoVoce * dbCoeff_totpz) / 100)
                            dtAnteprimaVoce(StringDecoder.Decode(-413655292)) = dbCoeff_totma

                        Else

                            dtAnteprimaVoce(StringDecoder.Decode(-413655058)) = dTotale + (dMaterialeContrattoVoce)
                            dtAnteprimaVoce(StringDecoder.Decode(-413655292)) = dbCoeff_totma
                            dtAnteprimaVoce(StringDecoder.Decode(-413593673)) = dbCoeff_totma

                        End If

                        ' The row is added only after its amounts are set. Later periods then find
                        ' it as their earlier row.
                        dtElaborazione.Rows.Add(dtAnteprimaVoce)

                    End If

                    ' A change for the same item adds a row only if the table has no row yet for
                    ' this period's progressive and item. Its coefficients and flag replace
                    ' the header values for the rest of this pass.
                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                        For Each drModifica As Object In GridEditorForm.ChangeTable.Rows

                            If CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then

                                If drAnteprima(StringDecoder.Decode(-413583929)) = CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413575812)) Then

                                    strExtCodiceVoce = CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583877))
                                    strDescrizioneVoce = CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594343))

                                    ' The same three pricing forms as the header path, here read
                                    ' from the change row's cells by default-member access.
                                    If drModifica(StringDecoder.Decode(-413579106)) <> String.Empty Then

                                        dbCoeff_totpz = drModifica(StringDecoder.Decode(-413579106))
                                        dbCoeff_totma = CType(Split(drModifica(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0), Double)

                                    ElseIf Not IsNumeric(drModifica(StringDecoder.Decode(-413584025))) Then

                                        dbCoeff_totpz = 0

                                        If drModifica(StringDecoder.Decode(-413584025)) <> StringDecoder.Decode(-413579079) Then

                                            dbCoeff_totma = Trim(Replace(drModifica(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))

                                        End If

                                    Else

                                        dbCoeff_totpz = 0
                                        dbCoeff_totma = drModifica(StringDecoder.Decode(-413584025))

                                    End If

                                    ' The change row's flag cell serves directly as the condition:
                                    ' it is converted implicitly to Boolean and then stored as 1
                                    ' or 0.
                                    If drModifica(StringDecoder.Decode(-413574906)) Then

                                        iCostantePositivoNegativo = 1

                                    Else
                                        iCostantePositivoNegativo = 0

                                    End If

                                    bVenticinque = False

                                    For Each drDestinazione As DataRow In dtElaborazione.Rows

                                        If drDestinazione(StringDecoder.Decode(-413593639)) = dictDate.Values(iCounter) And
                                           drDestinazione(StringDecoder.Decode(-413575812)) = drAnteprima(StringDecoder.Decode(-413583929)) Then

                                            bVenticinque = True
                                            bVenticinque = True
                                            Exit For

                                        End If

                                    Next

                                    If Not bVenticinque Then

                                        iNumberColum = ActivationState.gl_int_Number_From_Str(CType(drAnteprima(StringDecoder.Decode(-413583929)), String))
                                        dtAnteprimaVoce = dtElaborazione.NewRow

                                        dtAnteprimaVoce(StringDecoder.Decode(-413593639)) = dictDate.Values(iCounter)
                                        dtAnteprimaVoce(StringDecoder.Decode(-413593620)) = dictDate.Keys(iCounter)
                                        dtAnteprimaVoce(StringDecoder.Decode(-413575812)) = drAnteprima(StringDecoder.Decode(-413583929))
                                        dtAnteprimaVoce(StringDecoder.Decode(-413583877)) = strExtCodiceVoce
                                        dtAnteprimaVoce(StringDecoder.Decode(-413594343)) = strDescrizioneVoce
                                        dtAnteprimaVoce(StringDecoder.Decode(-413574715)) = iNumberColum
                                        dtAnteprimaVoce(StringDecoder.Decode(-413574906)) = iCostantePositivoNegativo

                                        dTotale = 0
                                        ' Unlike the header path, the earlier row for the running
                                        ' amount is matched on code alone. Another item that
                                        ' shares the code and has a lower progressive can
                                        ' therefore supply dTotale.
                                        For Each drDestinazione As DataRow In dtElaborazione.Rows

                                            If drDestinazione(StringDecoder.Decode(-413583877)) = strExtCodiceVoce And
                                                CInt(drDestinazione(StringDecoder.Decode(-413593639))) < CInt(dtAnteprimaVoce(StringDecoder.Decode(-413593639))) Then

                                                If dbCoeff_totpz <> 0 Then

                                                    dTotale = drDestinazione(StringDecoder.Decode(-413593673))

                                                Else

                                                    dTotale = drDestinazione(StringDecoder.Decode(-413655058))

                                                End If

                                            End If

                                        Next

                                        ' Here the material value is the sum over the matching
                                        ' MainTable rows.
                                        Dim dMaterialeContrattoModifica As Double = 0

                                        For Each drVoce As Object In GridEditorForm.MainTable.Rows

                                            If drVoce(StringDecoder.Decode(-413593639)) = dictDate.Values(iCounter) And
                                                drVoce(StringDecoder.Decode(-413583929)) = dtAnteprimaVoce(StringDecoder.Decode(-413575812)) Then

                                                dMaterialeContrattoModifica += drVoce(StringDecoder.Decode(-413584056))

                                            End If

                                        Next

                                        ' The same two forms as the header path; only the order of
                                        ' assignment differs, which leaves the resulting row the
                                        ' same.
                                        If dbCoeff_totpz <> 0 Then

                                            dtAnteprimaVoce(StringDecoder.Decode(-413593673)) = dTotale + ((dMaterialeContrattoModifica * dbCoeff_totpz) / 100)
                                            dtAnteprimaVoce(StringDecoder.Decode(-413655058)) = 1
                                            dtAnteprimaVoce(StringDecoder.Decode(-413655292)) = dbCoeff_totma

                                        Else

                                            dtAnteprimaVoce(StringDecoder.Decode(-413655058)) = dTotale + (dMaterialeContrattoModifica)
                                            dtAnteprimaVoce(StringDecoder.Decode(-413655292)) = dbCoeff_totma
                                            dtAnteprimaVoce(StringDecoder.Decode(-413593673)) = dbCoeff_totma

                                        End If

                                        dtElaborazione.Rows.Add(dtAnteprimaVoce)

                                    End If

                                End If

                            End If

                        Next

                    End If

                End If

            Next

        Next

        Dim dMaterialeSocialeTotale As Double = 0
        Dim dSocialeTotale As Double = 0

        ' Totals over the processing rows dated at the end of the range, found by comparing the
        ' date cell with dtDataA through late binding. Every such row adds the product of its two
        ' amount columns to dMaterialeSocialeTotale, and rows flagged 1 also add it to
        ' dSocialeTotale. With products 4200 and 104, the second flagged, the totals are 4304 and
        ' 104.
        For Each drDestinazione As Object In dtElaborazione.Rows

            If CallByName(drDestinazione, StringDecoder.Decode(-413568255), CallType.Get, StringDecoder.Decode(-413593620)) = dtDataA Then

                dMaterialeSocialeTotale += drDestinazione(StringDecoder.Decode(-413593673)) * drDestinazione(StringDecoder.Decode(-413655058))

                If CallByName(drDestinazione, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574906)) = 1 Then

                    dSocialeTotale += drDestinazione(StringDecoder.Decode(-413593673)) * drDestinazione(StringDecoder.Decode(-413655058))

                End If

            End If

        Next

        ' dtVoci is set to the same DataTable object as GridEditorForm.MainTable, so the table
        ' created on the line before goes unused. Any column added below stays on MainTable after
        ' this form closes. Checking for the column first keeps a second load from adding it
        ' again, which would make DataColumnCollection.Add throw DuplicateNameException.
        Dim dtVoci As New DataTable()
        dtVoci = GridEditorForm.MainTable

        Dim iColonnaMancante As Integer = 1

        For Each dcColonna As Object In dtVoci.Columns

            If CallByName(dcColonna, StringDecoder.Decode(-413656931), CallType.Get) = StringDecoder.Decode(-413594498) Then

                iColonnaMancante = 0
                Exit For

            End If

        Next

        If iColonnaMancante = 1 Then

            dtVoci.Columns.Add(StringDecoder.Decode(-413594498)).DefaultValue = iNumeroDefault

        End If

        ' dTotaleLavori covers rows dated from dtDataDa up to, but not including, dtDataA. The
        ' first branch multiplies the summed column by dbCoeff_totpz over 100, using the
        ' coefficient the main pass left behind rather than a value from this row. Otherwise a
        ' late-bound test of the price text decides whether to use the part before the separator,
        ' the token-stripped text or the plain value, times the summed column; for example, a
        ' price of 12 and a value of 5 add 60.
        For Each drVoce As Object In dtVoci.Rows

            If CallByName(drVoce, StringDecoder.Decode(-413568255), CallType.Get, StringDecoder.Decode(-413593620)) >= dtDataDa And
                CallByName(drVoce, StringDecoder.Decode(-413568255), CallType.Get, StringDecoder.Decode(-413593620)) < dtDataA Then

                If dbCoeff_totpz <> 0 Then

                    dTotaleLavori += CDbl(drVoce(StringDecoder.Decode(-413584056)) * dbCoeff_totpz / 100)

                ElseIf CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                    dTotaleLavori += CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * CDbl(drVoce(StringDecoder.Decode(-413584056)))

                ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                    dTotaleLavori += CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * CDbl(drVoce(StringDecoder.Decode(-413584056)))

                Else

                    dTotaleLavori += CDbl(drVoce(StringDecoder.Decode(-413584025)) * CDbl(drVoce(StringDecoder.Decode(-413584056))))

                End If

            End If

        Next

        Dim rdsElaborazione As New ReportDataSource(StringDecoder.Decode(-413584586), dtElaborazione)

        Dim rdsVoci As New ReportDataSource(StringDecoder.Decode(-413661137), dtVoci)

        ' Each run starts from an empty set of data sources, and the report file path is set
        ' before the three tables are attached.
        ReportViewer1.LocalReport.DataSources.Clear()

        ReportViewer1.LocalReport.ReportPath = StringDecoder.Decode(-413657692)

        ReportViewer1.LocalReport.DataSources.Add(rdsElaborazione)
        ReportViewer1.LocalReport.DataSources.Add(rdsVoci)
        ' External images must be enabled for the local report to load the picture passed below as
        ' a file URI.
        ReportViewer1.LocalReport.EnableExternalImages = True

        If MainForm2.RecordLocation <> String.Empty Then

            ' Uri turns a local path into an absolute file URI; a relative path makes the Uri
            ' constructor throw UriFormatException.
            Dim imagePath As String = New Uri(MainForm2.RecordLocation).AbsoluteUri

            Dim factorParameter As New ReportParameter(StringDecoder.Decode(-413559670), imagePath)
            Me.ReportViewer1.LocalReport.SetParameters(factorParameter)

        End If

        If EntryEditForm._fullTitle <> String.Empty Then

            Dim dsu1 As New ReportParameter(StringDecoder.Decode(-413588802), EntryEditForm._fullTitle)
            Me.ReportViewer1.LocalReport.SetParameters(dsu1)

        End If

        If My.Forms.EntryEditForm.GetSummaryTextBox.Text <> String.Empty Then

            ' Summary, footer and header texts are joined with a fixed separator into one
            ' parameter. It is sent only when the summary is non-empty, so footer and header on
            ' their own are not sent.
            Dim dsr4 As New ReportParameter(StringDecoder.Decode(-413561704), My.Forms.EntryEditForm.GetSummaryTextBox.Text & StringDecoder.Decode(-413553413) & My.Forms.EntryEditForm.GetFooterTextBox.Text & StringDecoder.Decode(-413553413) & My.Forms.EntryEditForm.GetHeaderTextBox.Text)
            Me.ReportViewer1.LocalReport.SetParameters(dsr4)

        End If

        ' The emptiness test reads the notes text box, while the value sent is
        ' EntryEditForm._notesText.
        If My.Forms.EntryEditForm.GetNotesTextBox.Text <> String.Empty Then

            Dim dsu5 As New ReportParameter(StringDecoder.Decode(-413660275), EntryEditForm._notesText)
            Me.ReportViewer1.LocalReport.SetParameters(dsu5)

        End If

        ' CType to String formats the value with the current culture; the same holds for every
        ' numeric and date parameter below.
        Dim dsr6 As New ReportParameter(StringDecoder.Decode(-413660227), CType(EntryEditForm._selectedDate, String))
        Me.ReportViewer1.LocalReport.SetParameters(dsr6)

        Dim dsr7 As New ReportParameter(StringDecoder.Decode(-413660643), CType(dMaterialeSocialeTotale, String))
        Me.ReportViewer1.LocalReport.SetParameters(dsr7)

        Dim dsr71 As New ReportParameter(StringDecoder.Decode(-413657660), CType(dTotaleLavori, String))
        Me.ReportViewer1.LocalReport.SetParameters(dsr71)

        Dim dsr8 As New ReportParameter(StringDecoder.Decode(-413657616), CType(dSocialeTotale, String))
        Me.ReportViewer1.LocalReport.SetParameters(dsr8)

        ' dsCanone is the end-date total without the flagged rows: with totals of 4304 and 104, it
        ' is 4200. It is the base of every DetailTable deduction.
        Dim dsCanone As Double = dMaterialeSocialeTotale - dSocialeTotale
        Dim dsr9 As New ReportParameter(StringDecoder.Decode(-413657835), CType(dsCanone, String))
        Me.ReportViewer1.LocalReport.SetParameters(dsr9)

        Dim dSosta As Integer = 0

        ' The checkbox reaches the report as the text 1 or 0.
        If My.Forms.EntryEditForm.GetShowTimeCheckBox.Checked Then

            dSosta = 1

        End If

        Dim ds10 As New ReportParameter(StringDecoder.Decode(-413657854), CType(dSosta, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds10)

        ' Two totals over rows dated up to and including dtDataA. Here a price with the separator
        ' contributes its first part times the summed column over 100, while token-stripped and
        ' plain prices contribute price times the column with no division. A first part of 20 with
        ' a value of 50 adds 10, and a plain price of 20 adds 1000.
        Dim dTotaleL1Precedente As Double = 0
        Dim dTotaleL2Precedente As Double = 0

        For Each drVoce As Object In dtVoci.Rows

            If CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593620)) <= dtDataA Then

                If CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                    dTotaleL1Precedente += CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100

                ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                    dTotaleL1Precedente += CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056))

                Else

                    dTotaleL1Precedente += CDbl(drVoce(StringDecoder.Decode(-413584025))) * drVoce(StringDecoder.Decode(-413584056))

                End If

                ' dTotaleL2Precedente adds the same amount for items flagged in the header grid,
                ' once per matching flagged header row, since that loop does not stop at the first
                ' match. bContataL2 then lets the change table add for the row only when no header
                ' row did, and at most once.
                Dim bContataL2 As Boolean = False

                For Each drTestata As Object In My.Forms.AnteprimaVoce.dgPrincipale.Rows

                    If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) Then

                        If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) And
                            CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get) Then

                            bContataL2 = True

                            If CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                                dTotaleL2Precedente += CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100

                            ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                                dTotaleL2Precedente += CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056))

                            Else

                                dTotaleL2Precedente += drVoce(StringDecoder.Decode(-413584025)) * drVoce(StringDecoder.Decode(-413584056))

                            End If

                        End If

                    End If

                Next

                If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                    For Each drModifica As Object In GridEditorForm.ChangeTable.Rows

                        If CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then

                            If CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413575812)) = CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) And
                                CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574906)) And Not bContataL2 Then

                                bContataL2 = True

                                If CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                                    dTotaleL2Precedente += CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100

                                ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                                    dTotaleL2Precedente += CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056))

                                Else

                                    dTotaleL2Precedente += drVoce(StringDecoder.Decode(-413584025)) * drVoce(StringDecoder.Decode(-413584056))

                                End If

                            End If

                        End If

                    Next

                End If

            End If

        Next

        Dim ds11 As New ReportParameter(StringDecoder.Decode(-413657802), CType(dTotaleL1Precedente, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds11)

        Dim ds12 As New ReportParameter(StringDecoder.Decode(-413657814), CType(dTotaleL2Precedente, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds12)

        ' Each DetailTable row can set up to four pairs of parameters: the percentage itself, and
        ' dsCanone times it over 100. Empty or zero cells are skipped. A later row with a value
        ' overwrites both the parameter and the deduction, so the last nonzero value per column
        ' wins. With dsCanone 4200 and a percentage of 4, the deduction is 168.
        For Each drModAna As Object In MainForm2.DetailTable.Rows

            If drModAna(StringDecoder.Decode(-413577500)).ToString <> String.Empty AndAlso
               CDbl(drModAna(StringDecoder.Decode(-413577500))) <> 0 Then

                Dim ds11n As New ReportParameter(StringDecoder.Decode(-413577500), CType(CDbl(drModAna(StringDecoder.Decode(-413577500))), String))
                Me.ReportViewer1.LocalReport.SetParameters(ds11n)
                dTotaleComPrecG1 = dsCanone * CDbl(drModAna(StringDecoder.Decode(-413577500))) / 100
                Dim ds14 As New ReportParameter(StringDecoder.Decode(-413662047), CType(dTotaleComPrecG1, String))
                Me.ReportViewer1.LocalReport.SetParameters(ds14)

            End If

            If drModAna(StringDecoder.Decode(-413557178)).ToString <> String.Empty AndAlso
               CDbl(drModAna(StringDecoder.Decode(-413557178))) <> 0 Then

                Dim ds11n As New ReportParameter(StringDecoder.Decode(-413557178), CType(CDbl(drModAna(StringDecoder.Decode(-413557178))), String))
                Me.ReportViewer1.LocalReport.SetParameters(ds11n)
                dTotaleComPrecG2 = dsCanone * CDbl(drModAna(StringDecoder.Decode(-413557178))) / 100
                Dim ds14 As New ReportParameter(StringDecoder.Decode(-413662000), CType(dTotaleComPrecG2, String))
                Me.ReportViewer1.LocalReport.SetParameters(ds14)

            End If

            If drModAna(StringDecoder.Decode(-413557134)).ToString <> String.Empty AndAlso
                CDbl(drModAna(StringDecoder.Decode(-413557134))) <> 0 Then

                Dim ds11n As New ReportParameter(StringDecoder.Decode(-413557134), CType(CDbl(drModAna(StringDecoder.Decode(-413557134))), String))
                Me.ReportViewer1.LocalReport.SetParameters(ds11n)
                dTotaleComPrecG3 = dsCanone * CDbl(drModAna(StringDecoder.Decode(-413557134))) / 100
                Dim ds14 As New ReportParameter(StringDecoder.Decode(-413662008), CType(dTotaleComPrecG3, String))
                Me.ReportViewer1.LocalReport.SetParameters(ds14)

            End If

            If drModAna(StringDecoder.Decode(-413557140)).ToString <> String.Empty AndAlso
                CDbl(drModAna(StringDecoder.Decode(-413557140))) <> 0 Then

                Dim ds11n As New ReportParameter(StringDecoder.Decode(-413557140), CType(CDbl(drModAna(StringDecoder.Decode(-413557140))), String))
                Me.ReportViewer1.LocalReport.SetParameters(ds11n)
                dTotaleComPrecG4 = dsCanone * CDbl(drModAna(StringDecoder.Decode(-413557140))) / 100
                Dim ds14 As New ReportParameter(StringDecoder.Decode(-413661978), CType(dTotaleComPrecG4, String))
                Me.ReportViewer1.LocalReport.SetParameters(ds14)

            End If

        Next

        ' With deductions of 168 and 84 and the other two at 0, the final value is 4200 - 252 =
        ' 3948.
        Dim dTotaleFinale As Double = dsCanone - (dTotaleComPrecG1 + dTotaleComPrecG2 + dTotaleComPrecG3 + dTotaleComPrecG4)

        Dim ds13 As New ReportParameter(StringDecoder.Decode(-413657737), CType(dTotaleFinale, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds13)

        Dim ds145 As New ReportParameter(StringDecoder.Decode(-413656209), CType(dtDataDa, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds145)

        Dim ds146 As New ReportParameter(StringDecoder.Decode(-413656418), CType(dtDataA, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds146)

        ' Per-progressive amounts for rows dated before dtDataDa, which become the third data
        ' source. As in the period scan, rows are grouped into runs of consecutive equal
        ' progressives, and each run yields one dtL0 row holding the sum of its rows' amounts.
        Dim dtL0 As New DataTable()
        dtL0.Columns.Add(StringDecoder.Decode(-413593639))
        dtL0.Columns.Add(StringDecoder.Decode(-413585324))
        dtL0.Columns(StringDecoder.Decode(-413585324)).DataType = Type.GetType(StringDecoder.Decode(-413660951))

        Dim dsi0 As Integer = 0
        Dim dTotal1 As Double = 0
        Dim dTotPrec1 As Double = 0

        Dim bMet As Boolean = False

        For Each drVoce As Object In dtVoci.Rows

            If CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593620)) < dtDataDa Then

                ' bMet is reset for each row. It is set when the first header row for the item has
                ' its flag on, or when the first matching change row has flag 1; a change row
                ' cannot clear a flag that the header set.
                bMet = False
                dTotal1 = 0
                For Each drTestata As Object In My.Forms.AnteprimaVoce.dgPrincipale.Rows

                    If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) Then

                        If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) Then

                            If CallByName(CallByName(drTestata, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get) Then

                                bMet = True

                            End If

                            Exit For

                        End If

                    End If

                Next

                If GridEditorForm.ChangeTable.Rows.Count > 0 Then

                    For Each drModifica As Object In GridEditorForm.ChangeTable.Rows

                        If CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then

                            If CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413575812)) = CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) Then

                                If CallByName(drModifica, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574906)) = 1 Then

                                    bMet = True

                                End If

                                Exit For

                            End If

                        End If

                    Next

                End If

                ' A new progressive starts a fresh row and total, while the same progressive
                ' continues from the amount already stored in the last dtL0 row. dsi0 starts at 0,
                ' and the first row's progressive is compared against that.
                If CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593639)) <> dsi0 Then

                    dTotPrec1 = 0

                    drL0 = dtL0.NewRow

                    drL0(StringDecoder.Decode(-413593639)) = CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593639))

                Else

                    dTotPrec1 = dtL0.Rows(dtL0.Rows.Count - 1)(StringDecoder.Decode(-413585324))

                End If

                ' Flagged items take price times the summed column with no reduction, and their
                ' separator form does not divide by 100. Unflagged items, when DetailTable has
                ' rows, take the same product reduced by the first percentage of DetailTable's
                ' first row, read through ValorePercentuale. Only when DetailTable has no rows
                ' does the separator form divide by 100.
                If bMet Then

                    If CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                        dTotal1 = CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * drVoce(StringDecoder.Decode(-413584056))

                    ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                        dTotal1 = CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056))

                    Else

                        dTotal1 = drVoce(StringDecoder.Decode(-413584025)) * drVoce(StringDecoder.Decode(-413584056))

                    End If

                ElseIf MainForm2.DetailTable.Rows.Count > 0 Then

                    If CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                        dTotal1 = CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * drVoce(StringDecoder.Decode(-413584056)) -
                            CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * drVoce(StringDecoder.Decode(-413584056)) * ValorePercentuale(MainForm2.DetailTable.Rows(0)(StringDecoder.Decode(-413577500))) / 100

                    ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                        dTotal1 = CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056)) -
                            CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056)) * ValorePercentuale(MainForm2.DetailTable.Rows(0)(StringDecoder.Decode(-413577500))) / 100

                    Else

                        dTotal1 = drVoce(StringDecoder.Decode(-413584025)) * drVoce(StringDecoder.Decode(-413584056)) -
                            drVoce(StringDecoder.Decode(-413584025)) * drVoce(StringDecoder.Decode(-413584056)) * ValorePercentuale(MainForm2.DetailTable.Rows(0)(StringDecoder.Decode(-413577500))) / 100

                    End If

                ElseIf CallByName(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079)) Then

                    dTotal1 = CDbl(Split(CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579079))(0)) * drVoce(StringDecoder.Decode(-413584056)) / 100

                ElseIf CallByName(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897)) Then

                    dTotal1 = CDbl(Trim(Replace(drVoce(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571897), String.Empty))) * drVoce(StringDecoder.Decode(-413584056))

                Else

                    dTotal1 = drVoce(StringDecoder.Decode(-413584025)) * drVoce(StringDecoder.Decode(-413584056))

                End If

                ' Every item, flagged or not, is then reduced by the sum of the other three
                ' percentages of DetailTable's first row. For an unflagged price of 10 with a
                ' value of 50 and percentages 5, 4, 3 and 3: 500 less 5% is 475, and 475 less 10%
                ' is 427.5.
                If MainForm2.DetailTable.Rows.Count > 0 Then

                    dTotal1 = dTotal1 - dTotal1 * (ValorePercentuale(MainForm2.DetailTable.Rows(0)(StringDecoder.Decode(-413557178))) + ValorePercentuale(MainForm2.DetailTable.Rows(0)(StringDecoder.Decode(-413557134))) + ValorePercentuale(MainForm2.DetailTable.Rows(0)(StringDecoder.Decode(-413557140)))) / 100

                Else

                    dTotal1 = dTotal1

                End If

                ' dTotPrec1 now holds the run's total so far. It is stored in the new row, which
                ' is then added, or written back into the last row.
                dTotPrec1 += dTotal1
                If CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593639)) <> dsi0 Then

                    drL0(StringDecoder.Decode(-413585324)) = dTotPrec1
                    dtL0.Rows.Add(drL0)
                    dsi0 = CallByName(drVoce, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593639))

                Else

                    dtL0.Rows(dtL0.Rows.Count - 1)(StringDecoder.Decode(-413585324)) = dTotPrec1

                End If

            End If

        Next

        Dim rdsL0 As New ReportDataSource(StringDecoder.Decode(-413661092), dtL0)
        Me.ReportViewer1.LocalReport.DataSources.Add(rdsL0)

        Dim dTotPrecG2 As Double = 0
        ' The per-progressive amounts before the range are summed and sent as one more parameter.
        For Each dtAnteprimaVoce In dtL0.Rows

            dTotPrecG2 += dtAnteprimaVoce(StringDecoder.Decode(-413585324))

        Next

        Dim ds16 As New ReportParameter(StringDecoder.Decode(-413657758), CType(dTotPrecG2, String))
        Me.ReportViewer1.LocalReport.SetParameters(ds16)

        ' These texts come from DettaglioCantiere, shown and hidden at the start. The first two
        ' are always sent, even when empty; the ones after them are sent only when non-empty.
        Dim ds17 As New ReportParameter(StringDecoder.Decode(-413588970), My.Forms.DettaglioCantiere.txtAnagraficaPercentuale.Text)
        Me.ReportViewer1.LocalReport.SetParameters(ds17)

        Dim ds18 As New ReportParameter(StringDecoder.Decode(-413588981), My.Forms.DettaglioCantiere.txtAnagraficaSicurezza.Text)
        Me.ReportViewer1.LocalReport.SetParameters(ds18)

        If My.Forms.DettaglioCantiere.txDirezioneLavoro.Text <> String.Empty Then

            Dim ds19 As New ReportParameter(StringDecoder.Decode(-413588765), My.Forms.DettaglioCantiere.txDirezioneLavoro.Text)
            Me.ReportViewer1.LocalReport.SetParameters(ds19)

        End If

        If My.Forms.DettaglioCantiere.txtAnagraficaResponsabileProcedimento.Text <> String.Empty Then

            Dim ds20 As New ReportParameter(StringDecoder.Decode(-413563984), My.Forms.DettaglioCantiere.txtAnagraficaResponsabileProcedimento.Text)
            Me.ReportViewer1.LocalReport.SetParameters(ds20)

        End If

        ' The identifiers are passed as typed, so leading zeros and letters are kept.
        If My.Forms.DettaglioCantiere.txtAnagraficaPartitaIVA.Text <> String.Empty Then

            Dim ds23 As New ReportParameter(StringDecoder.Decode(-413655175), My.Forms.DettaglioCantiere.txtAnagraficaPartitaIVA.Text)
            Me.ReportViewer1.LocalReport.SetParameters(ds23)

        End If

        If My.Forms.DettaglioCantiere.txtAnagraficaCodiceFiscale.Text <> String.Empty Then

            Dim ds24 As New ReportParameter(StringDecoder.Decode(-413655422), My.Forms.DettaglioCantiere.txtAnagraficaCodiceFiscale.Text)
            Me.ReportViewer1.LocalReport.SetParameters(ds24)

        End If

        If My.Forms.DettaglioCantiere.txtAnagraficaCodiceAziendale.Text <> String.Empty Then

            Dim ds25 As New ReportParameter(StringDecoder.Decode(-413660672), My.Forms.DettaglioCantiere.txtAnagraficaCodiceAziendale.Text)
            Me.ReportViewer1.LocalReport.SetParameters(ds25)

        End If

        ' Renders the report once all three data sources and every parameter are in place.
        Me.ReportViewer1.RefreshReport()

    End Sub

    ''' <summary>
    ''' Returns 0 for a value whose text is empty, which includes DBNull, since its ToString is
    ''' empty; otherwise CDbl converts it with the current culture and throws on non-numeric text.
    ''' </summary>
    Private Shared Function ValorePercentuale(valore As Object) As Double

        If valore.ToString = String.Empty Then

            Return 0

        End If

        Return CDbl(valore)

    End Function

End Class
