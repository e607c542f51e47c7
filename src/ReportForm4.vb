' Builds an analysis report of maintenance variants from the rows of the variants grid on
' formVariantiRichiesteInterventi and shows it in the form's ReportViewer when the form loads. The
' load handler walks the grid twice. The first pass fills a display table in which variant and
' image rows carry the title and number of the macroclass above them. The second pass builds
' variant rows with price, quantity and discount worked out, and accumulates the totals with and
' without charges. Variants are then grouped by numAbilitazione, the group with the largest share
' of total supply becomes the macroclass table, and the other variants are split into selected,
' not selected and additional lists. All six tables go to the report under fixed dataset names,
' together with parameters read from MainForm2 and EntryEditForm.
Imports Microsoft.Reporting.WinForms

Public Class ReportForm4


    ''' <summary>
    ''' The whole body sits in one Try, so a failure while reading cells, converting values or
    ''' setting report parameters stops the report and ends in the Catch at the bottom. Grid rows
    ''' are read through late binding (As Object), so cell names are resolved only at run time, and
    ''' a column name the grid lacks also lands in the Catch.
    ''' </summary>
    Private Sub ReportForm4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' Display table for the dsRichiesteManutenzioneVariantiHTML dataset. It gets one
            ' untyped column per grid column, named as in the grid so rows can be copied cell by
            ' cell, followed by the computed columns added below.
            Dim AT_RichiesteManutenzioneVariantiHTML As New DataTable

            For i As Integer = 0 To formVariantiRichiesteInterventi.DataGridView_Varianti.Columns.Count - 1

                AT_RichiesteManutenzioneVariantiHTML.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)

            Next i
            ' i_riga numbers chapters starting from 1; x counts macroclass, image, chapter and
            ' separator rows to give the running indice; c counts macroclasses.
            Dim i_riga As Integer = 1
            Dim x As Integer = 0

            Dim stringa As String = String.Empty
            Dim figura As String = String.Empty

            Dim c As Integer = 0
            Dim j As Integer = formVariantiRichiesteInterventi.DataGridView_Varianti.Columns.Count + 1

            Dim applicaOneri As Boolean
            Dim prezzoMacroclasse As Double
            Dim totaleVarianti As Double
            Dim totaleOneriVarianti As Double

            AT_RichiesteManutenzioneVariantiHTML.Columns.Add("indice")
            AT_RichiesteManutenzioneVariantiHTML.Columns("indice").DataType = Type.GetType("System.String")
            ' Default values are evaluated once, here, so a row added without an explicit value
            ' gets "0" for indice and 1 for indice_Macroclasse, as TITOLO rows do when added from
            ' an object array.
            AT_RichiesteManutenzioneVariantiHTML.Columns("indice").DefaultValue = x.ToString
            AT_RichiesteManutenzioneVariantiHTML.Columns.Add("indice_Macroclasse").DefaultValue = i_riga

            ' Numeric columns are typed Double with default 0, so a row whose branch never writes
            ' them still reads 0 in the arithmetic below.
            AT_RichiesteManutenzioneVariantiHTML.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_RichiesteManutenzioneVariantiHTML.Columns("W_Fornitura").DefaultValue = 0
            AT_RichiesteManutenzioneVariantiHTML.Columns.Add("Percentuale").DataType = Type.GetType("System.Double")
            AT_RichiesteManutenzioneVariantiHTML.Columns("Percentuale").DefaultValue = 0
            AT_RichiesteManutenzioneVariantiHTML.Columns.Add("totale").DataType = Type.GetType("System.Double")
            AT_RichiesteManutenzioneVariantiHTML.Columns("totale").DefaultValue = 0

            ' Holds the absolute file URI of an IMMAGINE row.
            AT_RichiesteManutenzioneVariantiHTML.Columns.Add("IMMAGINE").DataType = Type.GetType("System.String")

            ' Each grid row becomes a new DataRow copied column by column, and its upper-cased
            ' tipoRecord decides whether and how it is added. The macroclass state (figura,
            ' stringa, c, applicaOneri, prezzoMacroclasse) carries forward to every later row
            ' until the next MACROCLASSE row, so the order of rows in the grid matters.
            For Each riga As Object In formVariantiRichiesteInterventi.DataGridView_Varianti.Rows
                Dim dr As DataRow = AT_RichiesteManutenzioneVariantiHTML.NewRow   'crea una nuova riga
                For index As Integer = 0 To formVariantiRichiesteInterventi.DataGridView_Varianti.Columns.Count - 1
                    dr(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(index).Name) = riga.Cells(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(index).Name).Value
                Next index

                ' Stamps the current chapter number. It changes only after a CAPITOLO row has been
                ' processed, so rows up to and including that CAPITOLO row keep the old number.
                dr.Item("indice_Macroclasse") = i_riga

                If UCase(riga.Cells("tipoRecord").Value) = "MACROCLASSE" Then

                    ' figura and stringa keep this macroclass's numAbilitazione and titoloDuc for
                    ' copying into the variant and image rows that follow it.
                    figura = riga.Cells("numAbilitazione").Value
                    stringa = riga.Cells("titoloDuc").Value

                    ' c numbers macroclasses 1, 2, 3 in grid order, and the variants and images
                    ' under a macroclass get the same numMacroclasse.
                    c = c + 1
                    x = x + 1
                    dr.Item("numMacroclasse") = c

                    applicaOneri = riga.Cells("applicaOneri").Value

                    ' A numeric price is rounded to two decimals. Otherwise, unless it is "-",
                    ' empty or a single space, the text before the first space is converted, so
                    ' "45 x" gives 45. When neither applies, Percentuale keeps its default 0, and
                    ' that 0 becomes prezzoMacroclasse for the following variants.
                    If IsNumeric(dr.Item("prezzo")) Then
                        dr.Item("Percentuale") = Math.Round(CDbl(dr.Item("prezzo")), 2)
                    ElseIf dr.Item("prezzo") IsNot Nothing And dr.Item("prezzo") <> "-" And dr.Item("prezzo") <> String.Empty And dr.Item("prezzo") <> " " Then
                        dr.Item("Percentuale") = CDbl(Split(dr.Item("prezzo"), " ")(0))
                    End If

                    prezzoMacroclasse = dr.Item("Percentuale")
                    AT_RichiesteManutenzioneVariantiHTML.Rows.Add(dr)
                End If

                If UCase(riga.Cells("tipoRecord").Value) = "VARIANTE" Then
                    dr.Item("numAbilitazione") = figura
                    dr.Item("titoloDuc") = stringa
                    dr.Item("numMacroclasse") = c

                    ' A price of a single space selects the first rule: totale is the quantity
                    ' when it is neither empty nor "0", otherwise the discount divided by 100, so
                    ' a ribasso of 20 gives 0.2. With any other price, totale falls back to 1 when
                    ' no quantity is given. In both cases W_Fornitura takes the converted importo.
                    If dr.Item("prezzo") = " " Then
                        If dr.Item("quantita") <> String.Empty And dr.Item("quantita") <> "0" Then
                            dr.Item("totale") = Convert.ToDouble(dr.Item("quantita"))
                        Else
                            dr.Item("totale") = dr.Item("ribasso") / 100
                        End If
                        dr.Item("W_Fornitura") = Convert.ToDouble(dr.Item("importo"))
                    Else
                        If dr.Item("quantita") <> String.Empty And dr.Item("quantita") <> "0" Then
                            dr.Item("totale") = Convert.ToDouble(dr.Item("quantita"))
                        Else
                            dr.Item("totale") = 1
                        End If
                        dr.Item("W_Fornitura") = Convert.ToDouble(dr.Item("importo"))
                    End If

                    AT_RichiesteManutenzioneVariantiHTML.Rows.Add(dr)

                    ' Running totals of totale times the macroclass price; the charges total grows
                    ' only while the current macroclass has applicaOneri set. Example: totale 3
                    ' with prezzoMacroclasse 12.5 adds 37.5.
                    totaleVarianti = totaleVarianti + dr.Item("totale") * prezzoMacroclasse
                    If applicaOneri Then
                        totaleOneriVarianti = totaleOneriVarianti + dr.Item("totale") * prezzoMacroclasse
                    End If
                End If

                ' An image row advances x even when skipped. It is added only for a non-empty path
                ' to an existing file, and the path becomes an absolute file URI because the
                ' report loads it as an external image.
                If UCase(riga.Cells("tipoRecord").Value) = "IMMAGINE" Then
                    x = x + 1
                    If riga.Cells("percorsoImmagine").Value <> String.Empty AndAlso IO.File.Exists(CStr(riga.Cells("percorsoImmagine").Value)) Then
                        dr.Item("titoloDuc") = stringa
                        dr.Item("numMacroclasse") = c
                        dr.Item("descrizione") = String.Empty
                        dr.Item("IMMAGINE") = New Uri(CStr(riga.Cells("percorsoImmagine").Value)).AbsoluteUri
                        AT_RichiesteManutenzioneVariantiHTML.Rows.Add(dr)
                    End If
                End If

                If UCase(riga.Cells("tipoRecord").Value) = "TITOLO" Then
                    ' A TITOLO row is added as a new row whose first two columns take
                    ' codice_articolo and testo; the copied DataRow dr is not used for it.
                    AT_RichiesteManutenzioneVariantiHTML.Rows.Add(New Object() {riga.Cells("codice_articolo").Value, riga.Cells("testo").Value})
                End If

                ' A CAPITOLO row is never added itself; it raises the chapter number for the rows
                ' after it and advances x.
                If UCase(riga.Cells("tipoRecord").Value) = "CAPITOLO" Then
                    i_riga = i_riga + 1
                    x = x + 1
                Else
                    i_riga = i_riga
                End If

                If UCase(riga.Cells("tipoRecord").Value) = "SEPARATORE" Then
                    AT_RichiesteManutenzioneVariantiHTML.Rows.Add(dr)
                    x = x + 1
                End If
                ' dr is the same object that may have been added above, so this assignment updates
                ' the row already in the table; rows that were not added simply discard it. For
                ' example, the first MACROCLASSE row with nothing before it gets indice 1.
                dr.Item("indice") = x
            Next


            ' All six tables share the grid's columns plus an Incidenza column.
            ' AT_VariantiOrdinate1 also gets totale, Percentuale and valoreRibasso; the others get
            ' only W_Fornitura.
            Dim AT_VariantiOrdinate1 As New DataTable
            Dim AT_VariantiOrdinate2 As New DataTable

            Dim AT_Macroclasse As New DataTable
            Dim AT_VariantiSelezionate As New DataTable
            Dim AT_VariantiNonSelezionate As New DataTable
            Dim AT_VariantiAggiuntive As New DataTable

            For i As Integer = 0 To formVariantiRichiesteInterventi.DataGridView_Varianti.Columns.Count - 1

                AT_VariantiOrdinate1.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)
                AT_VariantiOrdinate2.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)
                AT_Macroclasse.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)
                AT_VariantiSelezionate.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)
                AT_VariantiNonSelezionate.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)
                AT_VariantiAggiuntive.Columns.Add(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(i).Name)

            Next i

            Dim NumAbilitazione_Macroclasse As String = String.Empty
            Dim Titolo_Macroclasse As String = String.Empty
            Dim Immagine_Macroclasse As String = String.Empty
            Dim Ris_Macroclasse As String = String.Empty
            Dim Ris_Variante As String = String.Empty

            Dim incidenza As Double
            Dim prezzoArrotondato As Double
            Dim oneriMacroclasse As Boolean
            Dim somma_riga As Double
            Dim importoSenzaOneri As Double
            Dim importoOneri As Double

            ' incidenza is still 0 here, so every Incidenza column defaults to 0.0, and rows whose
            ' supply is 0 keep that value in the share passes below.
            AT_VariantiOrdinate1.Columns.Add("Incidenza").DefaultValue = incidenza
            AT_VariantiOrdinate1.Columns("Incidenza").DataType = Type.GetType("System.Double")
            AT_VariantiOrdinate2.Columns.Add("Incidenza").DefaultValue = incidenza
            AT_VariantiOrdinate2.Columns("Incidenza").DataType = Type.GetType("System.Double")
            AT_Macroclasse.Columns.Add("Incidenza").DefaultValue = incidenza
            AT_Macroclasse.Columns("Incidenza").DataType = Type.GetType("System.Double")
            AT_VariantiSelezionate.Columns.Add("Incidenza").DefaultValue = incidenza
            AT_VariantiSelezionate.Columns("Incidenza").DataType = Type.GetType("System.Double")
            AT_VariantiNonSelezionate.Columns.Add("Incidenza").DefaultValue = incidenza
            AT_VariantiNonSelezionate.Columns("Incidenza").DataType = Type.GetType("System.Double")
            AT_VariantiAggiuntive.Columns.Add("Incidenza").DefaultValue = incidenza
            AT_VariantiAggiuntive.Columns("Incidenza").DataType = Type.GetType("System.Double")

            AT_VariantiOrdinate1.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_VariantiOrdinate1.Columns("W_Fornitura").DefaultValue = 0
            AT_VariantiOrdinate1.Columns.Add("totale").DataType = Type.GetType("System.Double")
            AT_VariantiOrdinate1.Columns("totale").DefaultValue = 0
            AT_VariantiOrdinate1.Columns.Add("Percentuale").DataType = Type.GetType("System.Double")
            AT_VariantiOrdinate1.Columns("Percentuale").DefaultValue = 0
            AT_VariantiOrdinate1.Columns.Add("valoreRibasso").DataType = Type.GetType("System.Double")
            AT_VariantiOrdinate1.Columns("valoreRibasso").DefaultValue = 0

            AT_VariantiOrdinate2.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_VariantiOrdinate2.Columns("W_Fornitura").DefaultValue = 0
            AT_Macroclasse.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_Macroclasse.Columns("W_Fornitura").DefaultValue = 0
            AT_VariantiSelezionate.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_VariantiSelezionate.Columns("W_Fornitura").DefaultValue = 0
            AT_VariantiNonSelezionate.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_VariantiNonSelezionate.Columns("W_Fornitura").DefaultValue = 0
            AT_VariantiAggiuntive.Columns.Add("W_Fornitura").DataType = Type.GetType("System.Double")
            AT_VariantiAggiuntive.Columns("W_Fornitura").DefaultValue = 0

            ' Second pass over the grid. MACROCLASSE rows only update the state below and are not
            ' added. VARIANTE rows inherit that state, get their computed values and are added.
            ' TITOLO rows are added with code and text only.
            For Each riga_AT_ConsuntivoMisurePrezziODL As Object In formVariantiRichiesteInterventi.DataGridView_Varianti.Rows
                Dim riga As DataRow = AT_VariantiOrdinate1.NewRow
                For index As Integer = 0 To formVariantiRichiesteInterventi.DataGridView_Varianti.Columns.Count - 1
                    riga(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(index).Name) = riga_AT_ConsuntivoMisurePrezziODL.Cells(formVariantiRichiesteInterventi.DataGridView_Varianti.Columns(index).Name).Value
                Next index

                If UCase(riga_AT_ConsuntivoMisurePrezziODL.Cells("tipoRecord").Value) = "MACROCLASSE" Then
                    NumAbilitazione_Macroclasse = riga_AT_ConsuntivoMisurePrezziODL.Cells("numAbilitazione").Value
                    Titolo_Macroclasse = riga_AT_ConsuntivoMisurePrezziODL.Cells("titoloDuc").Value
                    Immagine_Macroclasse = riga_AT_ConsuntivoMisurePrezziODL.Cells("percorsoImmagine").Value
                    Ris_Macroclasse = riga_AT_ConsuntivoMisurePrezziODL.Cells("variantePrincipale").Value
                    Ris_Variante = riga_AT_ConsuntivoMisurePrezziODL.Cells("varianteAggiuntiva").Value
                    oneriMacroclasse = riga_AT_ConsuntivoMisurePrezziODL.Cells("applicaOneri").Value

                    ' Same price parsing as in the first pass. When the price is "-", empty or a
                    ' space, prezzoArrotondato is not reassigned and keeps the previous
                    ' macroclass's value, or 0 before the first one.
                    If IsNumeric(riga.Item("prezzo")) Then
                        prezzoArrotondato = Math.Round(CDbl(riga.Item("prezzo")), 2)
                    ElseIf riga.Item("prezzo") IsNot Nothing And riga.Item("prezzo") <> "-" And riga.Item("prezzo") <> String.Empty And riga.Item("prezzo") <> " " Then
                        prezzoArrotondato = CDbl(Split(riga.Item("prezzo"), " ")(0))
                    End If

                End If

                If UCase(riga_AT_ConsuntivoMisurePrezziODL.Cells("tipoRecord").Value) = "VARIANTE" Then

                    riga.Item("numAbilitazione") = NumAbilitazione_Macroclasse
                    riga.Item("titoloDuc") = Titolo_Macroclasse
                    riga.Item("percorsoImmagine") = Immagine_Macroclasse
                    riga.Item("variantePrincipale") = Ris_Macroclasse
                    riga.Item("varianteAggiuntiva") = Ris_Variante
                    riga.Item("Percentuale") = prezzoArrotondato
                    riga.Item("W_Fornitura") = Convert.ToDouble(riga.Item("importo"))

                    If riga.Item("quantita") <> String.Empty Then
                        riga.Item("totale") = Convert.ToDouble(riga.Item("quantita"))
                    End If

                    ' An empty base means a priced variant. totale is the quantity (default 0 if
                    ' empty), Percentuale is the macroclass price, and the line amount totale ×
                    ' Percentuale goes into the totals, e.g. 3 × 12.5 = 37.5. An empty ribasso is
                    ' stored as "0" so valoreRibasso can convert it.
                    If riga.Item("base") = String.Empty Then
                        riga.Item("Percentuale") = Convert.ToDouble(prezzoArrotondato)
                        If riga.Item("quantita") <> String.Empty Then
                            riga.Item("totale") = Convert.ToDouble(riga.Item("quantita"))
                        End If
                        ' somma_riga sums the supply of every variant in both branches and is the
                        ' divisor for all incidence values below.
                        somma_riga = somma_riga + riga.Item("W_Fornitura")
                        importoSenzaOneri = importoSenzaOneri + riga.Item("totale") * riga.Item("Percentuale")
                        If oneriMacroclasse Then
                            importoOneri = importoOneri + riga.Item("totale") * riga.Item("Percentuale")
                        End If
                        If riga.Item("ribasso") = String.Empty Then
                            riga.Item("ribasso") = "0"
                        End If
                        riga.Item("valoreRibasso") = CDbl(riga.Item("ribasso"))
                    Else
                        ' With a base, the variant is a percentage of it. totale is 1 and
                        ' Percentuale is ribasso × base / 100 with any "%" stripped, so "15%" on a
                        ' base of 200 gives 30; that amount goes into the totals directly and
                        ' prezzo is shown as "-".
                        riga.Item("totale") = 1
                        riga.Item("Percentuale") = CDbl(Trim(Replace(riga.Item("ribasso"), "%", String.Empty))) * riga.Item("base") / 100
                        riga.Item("prezzo") = "-"
                        riga.Item("valoreRibasso") = CDbl(Trim(Replace(riga.Item("ribasso"), "%", String.Empty)))
                        somma_riga = somma_riga + riga.Item("W_Fornitura")
                        importoSenzaOneri = importoSenzaOneri + riga.Item("Percentuale")
                        If oneriMacroclasse Then
                            importoOneri = importoOneri + riga.Item("Percentuale")
                        End If
                    End If

                    AT_VariantiOrdinate1.Rows.Add(riga)

                End If

                If UCase(riga_AT_ConsuntivoMisurePrezziODL.Cells("tipoRecord").Value) = "TITOLO" Then
                    AT_VariantiOrdinate1.Rows.Add(New Object() {riga_AT_ConsuntivoMisurePrezziODL.Cells("codice_articolo").Value, riga_AT_ConsuntivoMisurePrezziODL.Cells("testo").Value})
                End If

            Next

            ' Share of each row in the total supply: W_Fornitura × 100 / somma_riga / 100 reduces
            ' to W_Fornitura / somma_riga, so 250 out of 1000 gives 0.25. Only rows with non-zero
            ' supply are divided, so TITOLO rows and zero-supply variants keep 0.
            For Each riga_somma_AT_VariantiOrdinate1 As DataRow In AT_VariantiOrdinate1.Rows

                If riga_somma_AT_VariantiOrdinate1.Item("W_Fornitura") <> 0 Then
                    incidenza = riga_somma_AT_VariantiOrdinate1.Item("W_Fornitura") * 100 / somma_riga / 100
                    riga_somma_AT_VariantiOrdinate1.Item("Incidenza") = incidenza
                End If

            Next

            'ordina voci variante su AT_VariantiOrdinate2
            Dim indice_Antecedente As Integer = 0
            Dim riga_Ordinata As Integer = 0

            ' AT_VariantiOrdinate2 is seeded with the first row. If AT_VariantiOrdinate1 is empty,
            ' Rows(0) throws and control goes to the Catch.
            AT_VariantiOrdinate2.ImportRow(AT_VariantiOrdinate1.Rows(indice_Antecedente))
            ' A row whose numAbilitazione equals that of the last row in AT_VariantiOrdinate2 adds
            ' its supply to that row. A different value imports the row and moves
            ' indice_Antecedente onto it, so only consecutive runs are merged. riga_Ordinata
            ' tracks the loop position, so Rows(riga_Ordinata) is the current row.
            For Each riga_AT_ConsuntivoMisurePrezziODL As DataRow In AT_VariantiOrdinate1.Rows

                If riga_AT_ConsuntivoMisurePrezziODL.Item("numAbilitazione") = AT_VariantiOrdinate2.Rows(indice_Antecedente).Item("numAbilitazione") And AT_VariantiOrdinate2.Rows.Count > 1 Then

                    AT_VariantiOrdinate2.Rows(indice_Antecedente).Item("W_Fornitura") = riga_AT_ConsuntivoMisurePrezziODL.Item("W_Fornitura") + AT_VariantiOrdinate2.Rows(indice_Antecedente).Item("W_Fornitura")
                    indice_Antecedente = indice_Antecedente

                Else
                    AT_VariantiOrdinate2.ImportRow(AT_VariantiOrdinate1.Rows(riga_Ordinata))

                    indice_Antecedente = indice_Antecedente + 1

                End If

                riga_Ordinata = riga_Ordinata + 1

            Next


            Dim max_valore As Double = 0
            Dim max_indice As Integer = 0
            Dim num_riga As Integer = 0

            ' Recomputes the shares on the merged rows and finds the first row with the largest
            ' one. The strict < keeps the earlier row on ties, and if no share is above 0,
            ' max_indice stays 0.
            For Each riga_AT_VariantiOrdinate2 As DataRow In AT_VariantiOrdinate2.Rows

                If riga_AT_VariantiOrdinate2.Item("W_Fornitura") <> 0 Then
                    incidenza = riga_AT_VariantiOrdinate2.Item("W_Fornitura") * 100 / somma_riga / 100
                    riga_AT_VariantiOrdinate2.Item("Incidenza") = incidenza
                End If

                If max_valore < riga_AT_VariantiOrdinate2.Item("Incidenza") Then
                    max_indice = num_riga
                    max_valore = riga_AT_VariantiOrdinate2.Item("Incidenza")
                End If

                num_riga = num_riga + 1
            Next

            Dim importoTotaleVarianti As Double

            ' That row becomes the only row of AT_Macroclasse, and its merged supply is the
            ' starting value of importoTotaleVarianti.
            AT_Macroclasse.ImportRow(AT_VariantiOrdinate2.Rows(max_indice))
            importoTotaleVarianti = importoTotaleVarianti + AT_VariantiOrdinate2.Rows(max_indice).Item("W_Fornitura")

            num_riga = 0
            ' Walks the unmerged rows, so num_riga always equals the position of riga_AT_Variante
            ' and Rows(num_riga) is the current row.
            For Each riga_AT_Variante As DataRow In AT_VariantiOrdinate1.Rows

                ' Every variant outside the winning group lands in exactly one of the two lists,
                ' chosen by variantePrincipale = "SI". Its supply is added to the total here unless
                ' it is marked varianteAggiuntiva = "SI".
                If riga_AT_Variante.Item("numAbilitazione") <> AT_Macroclasse.Rows(0).Item("numAbilitazione") Then
                    If riga_AT_Variante.Item("variantePrincipale") = "SI" Then
                        AT_VariantiSelezionate.ImportRow(AT_VariantiOrdinate1.Rows(num_riga))
                    Else
                        AT_VariantiNonSelezionate.ImportRow(AT_VariantiOrdinate1.Rows(num_riga))
                    End If
                    If riga_AT_Variante.Item("varianteAggiuntiva") <> "SI" Then
                        importoTotaleVarianti = importoTotaleVarianti + AT_VariantiOrdinate1.Rows(num_riga).Item("W_Fornitura")
                    End If
                End If

                num_riga = num_riga + 1
            Next

            num_riga = 0
            For Each riga_AT_VarianteAggiuntiva As DataRow In AT_VariantiOrdinate1.Rows

                ' Rows added here were left out of the total by the loop above, so a variant
                ' marked varianteAggiuntiva = "SI" adds its supply to importoTotaleVarianti
                ' once.
                If riga_AT_VarianteAggiuntiva.Item("numAbilitazione") <> AT_Macroclasse.Rows(0).Item("numAbilitazione") AndAlso riga_AT_VarianteAggiuntiva.Item("varianteAggiuntiva") = "SI" Then
                    AT_VariantiAggiuntive.ImportRow(AT_VariantiOrdinate1.Rows(num_riga))
                    importoTotaleVarianti = importoTotaleVarianti + AT_VariantiOrdinate1.Rows(num_riga).Item("W_Fornitura")
                End If

                num_riga = num_riga + 1
            Next


            ' Each name passed here must match a dataset name declared in the .rdlc file for the
            ' report to bind that table.
            Dim mydatasource1 As ReportDataSource = New ReportDataSource("dsVariantiRichiestaIntervento", AT_VariantiOrdinate1)
            Dim mydatasource2 As ReportDataSource = New ReportDataSource("dsRichiesteManutenzioneVariantiHTML", AT_RichiesteManutenzioneVariantiHTML)
            Dim mydatasource3 As ReportDataSource = New ReportDataSource("dsMacroclasse", AT_Macroclasse)
            Dim mydatasource4 As ReportDataSource = New ReportDataSource("dsVariantiSelezionate", AT_VariantiSelezionate)
            Dim mydatasource5 As ReportDataSource = New ReportDataSource("dsVariantiNonSelezionate", AT_VariantiNonSelezionate)
            Dim mydatasource6 As ReportDataSource = New ReportDataSource("dsVariantiAggiuntive", AT_VariantiAggiuntive)


            ' Clearing first keeps data sources from an earlier load from sitting alongside the
            ' six added below.
            With ReportViewer.LocalReport.DataSources
                .Clear()
            End With

            ' Relative path, resolved against the process's current working directory.
            Dim path As String = "analisi/analisiVariantiRichiesteInterventi.rdlc"


            ReportViewer.LocalReport.ReportPath = path
            ReportViewer.LocalReport.DataSources.Add(mydatasource1)
            ReportViewer.LocalReport.DataSources.Add(mydatasource2)
            ReportViewer.LocalReport.DataSources.Add(mydatasource3)
            ReportViewer.LocalReport.DataSources.Add(mydatasource4)
            ReportViewer.LocalReport.DataSources.Add(mydatasource5)
            ReportViewer.LocalReport.DataSources.Add(mydatasource6)
            ' Required because the logo and the image rows point to file URIs outside the report.
            ReportViewer.LocalReport.EnableExternalImages = True

            Dim param As ReportParameter

            'aggiunta logo
            Dim logoPath As String

            ' Each optional parameter below is set only when its source has text; otherwise it is
            ' left unset here.
            If MainForm2.RecordLocation <> String.Empty Then
                ' Converts the stored path to an absolute file URI, the form the report uses for
                ' an external image.
                logoPath = New Uri(MainForm2.RecordLocation).AbsoluteUri
                param = New ReportParameter("logoPath", logoPath)
                ReportViewer.LocalReport.SetParameters(param)

            End If
            If EntryEditForm._fullTitle <> String.Empty Then
                param = New ReportParameter("logoSemaforo", EntryEditForm._fullTitle)
                ReportViewer.LocalReport.SetParameters(param)

            End If

            'txt committente
            If EntryEditForm.SummaryTextBox.Text <> String.Empty Then
                param = New ReportParameter("txtCommittente", EntryEditForm.SummaryTextBox.Text)
                ReportViewer.LocalReport.SetParameters(param)
            End If
            'txt SottoTitolo1
            If EntryEditForm.NotesTextBox.Text <> String.Empty Then
                param = New ReportParameter("txtSottoTitolo1", EntryEditForm._notesText)
                ReportViewer.LocalReport.SetParameters(param)
            End If

            ' The date and the three totals are always passed, converted with CStr, so their text
            ' follows the current culture's date and number format.
            param = New ReportParameter("DataGenerazioneStampa", CStr(EntryEditForm._selectedDate))
            ReportViewer.LocalReport.SetParameters(param)
            param = New ReportParameter("importoTotaleVarianti", CStr(importoTotaleVarianti))
            ReportViewer.LocalReport.SetParameters(param)

            param = New ReportParameter("importoTotaleSenzaOneri", CStr(importoSenzaOneri))
            ReportViewer.LocalReport.SetParameters(param)
            param = New ReportParameter("ImportoOneri", CStr(importoOneri))
            ReportViewer.LocalReport.SetParameters(param)

            ' note and nota are taken only from the first row of DetailTable, and only when the
            ' table has rows.
            If MainForm2.DetailTable.Rows.Count > 0 Then

                If MainForm2.DetailTable.Rows(0).Item("note").ToString <> String.Empty Then
                    param = New ReportParameter("note", MainForm2.DetailTable.Rows(0).Item("note").ToString)
                    ReportViewer.LocalReport.SetParameters(param)
                End If
                If MainForm2.DetailTable.Rows(0).Item("nota").ToString <> String.Empty Then
                    param = New ReportParameter("nota", MainForm2.DetailTable.Rows(0).Item("nota").ToString)
                    ReportViewer.LocalReport.SetParameters(param)
                End If
            End If

            ReportViewer.RefreshReport()
        Catch
            MessageBox.Show("Errore in analisi Variante dichiesta di intervento")
            Dim msg As String = "Errore in analisi Variante dichiesta di intervento" + vbCrLf + Me.Name
            ActivationState.WriteLogEntry(msg)
            ErrorLogger.analytics(msg, True)

        End Try

    End Sub
End Class
