' Loads a price-list XML file into a DataGridView and into MainForm2's MainTable and DetailTable,
' and also offers two routines that push a grid's rows out through GridEditorForm.DetailTable. The
' loading function reads the root's Voci children in numeric order of their N value. For each one
' it writes an item row, then the matching Note children as sub-item rows, into the caller's grid;
' after that it appends ElencoPrezzi nodes to MainTable and Areelavoro nodes to DetailTable. Each
' grid row is first built in a scratch grid, and a detached copy is added to the target. Row
' counts recorded before anything is added let the error handler remove every row a failed load
' appended.
Imports System.Xml

Partial Module ActivationState

    'Carica da prezziario XML
    Function LoadGridFromXml(ByVal e As DataGridView, ByVal [as] As String, ByVal by As Boolean) As Object


        'by = true --> carica un prezziario solo con le voci e le sottovoci di lavoro
        'by = false --> carica un prezziario con tutte le note e tutte le possibili sottovoci

        Dim eInizio As Integer = -1
        ' eTotale, mainTotale and detailTotale hold the row counts from before the load, and
        ' eInizio holds the index where new grid rows will start; the Catch block uses all four to
        ' undo a partial load. eInizio stays -1 until that snapshot is taken, which tells the
        ' handler there is nothing to roll back.
        Dim eTotale As Integer = 0
        Dim mainTotale As Integer = 0
        Dim detailTotale As Integer = 0

        Try

            Call WriteLogEntry("Caricamento prezziario " & [as])

            ' Admin mode is switched on for the whole load, but only the Catch path switches it
            ' back off, so a successful load leaves it on.
            GridEditorForm.IsAdminMode = True

            eTotale = e.Rows.Count
            mainTotale = MainForm2.MainTable.Rows.Count
            detailTotale = MainForm2.DetailTable.Rows.Count
            ' When the grid shows a new-row placeholder, Rows.Add inserts before it, so the first
            ' loaded row lands at NewRowIndex; without one it lands at Rows.Count. Example: three
            ' data rows plus the placeholder give Count 4 and NewRowIndex 3, so loaded rows start
            ' at index 3.
            eInizio = If(e.NewRowIndex >= 0, e.NewRowIndex, e.Rows.Count)

            'lo carico in un datagridview temporaneo anziche' direttamente in e

            Dim voceimp As XmlNode
            Dim sottovoceimp As XmlNode

            ' Rows are built here first, in a grid with the same columns as e, so cells can be
            ' addressed by column name before a detached copy is handed to e.
            Dim t As New DataGridView 'datagridview temp

            'creo le colonne nella griglia temporanea

            For Each dt1 As DataGridViewColumn In e.Columns
                ' Cloning each column keeps its name, so the Cells("Name") lookups made on t use
                ' the same names as e.
                t.Columns.Add(dt1.Clone)
            Next

            Dim xmlDoc As New XmlDocument
            ' With no resolver, the document cannot pull in external entities or DTDs while it
            ' loads.
            xmlDoc.XmlResolver = Nothing

            Dim vocenode As XmlNodeList

            Dim NotaNode As XmlNodeList
            Dim NodoVoci As XmlNodeList
            Dim VociIndexNode As XmlNodeList

            ' A missing file or malformed XML throws here, before any row is added, and the Catch
            ' block then has nothing to remove.
            xmlDoc.Load([as])

            ' These relative names select only direct children of the root element; deeper nodes
            ' with the same names are ignored.
            vocenode = xmlDoc.DocumentElement.SelectNodes("Voci") ' prendo tutte le voci
            Call WriteLogEntry("Numero voci presenti: " & vocenode.Count.ToString)

            Dim totaleVoci As Integer = vocenode.Count
            Dim contatore As Integer = 0

            ' The total counts every Voci node, chapters included, while the counter advances only
            ' for work items, so the label can finish below the total.
            AppContext.Forms.ProgressForm.StatusLabel.Text = "Lettura voci prezziario in corso " & contatore.ToString & " di " & totaleVoci.ToString

            AppContext.Forms.ProgressForm.Show()

            ' DoEvents lets the progress form repaint while the long load runs synchronously on
            ' the UI thread.
            Call Application.DoEvents()
            AppContext.Forms.ProgressForm.StatusLabel.Refresh()

            NotaNode = xmlDoc.DocumentElement.SelectNodes("Note")
            NodoVoci = xmlDoc.DocumentElement.SelectNodes("ElencoPrezzi")
            VociIndexNode = xmlDoc.DocumentElement.SelectNodes("Areelavoro")

            'Leggere ordinando
            Dim diz As New Dictionary(Of Integer, XmlNode)

            For Each c1 As XmlNode In vocenode
                ' The key is N converted implicitly from text to Integer. A non-numeric N throws,
                ' and two Voci with the same N make Add throw; both cases end in rollback.
                diz.Add(c1.SelectSingleNode("N").InnerText, c1)
            Next

            Dim lista As List(Of Integer) = diz.Keys.ToList
            ' Sorting the keys makes processing follow numeric N rather than document order; for
            ' example, N values 30, 10, 20 are handled as 10, 20, 30.
            lista.Sort()

            Dim xmg As Integer
            xmg = 1
            Call WriteLogEntry("Caricamento Codici")

            For Each ke In lista

                voceimp = diz(ke)
                Dim TipoVoce As String = "V"
                Dim nriga As Integer = voceimp.SelectSingleNode("N").InnerText
                ' Work items are renumbered 1, 2, 3 in sorted order, while chapters keep their own
                ' N. Example: sorted N values 5 (capitolo), 7 and 9 give rows numbered 5, 1 and 2.
                ' This comparison is case-sensitive, whereas the type checks below go through
                ' LCase.
                If voceimp.SelectSingleNode("Tipo").InnerText <> "capitolo" And voceimp.SelectSingleNode("Tipo").InnerText <> "supercapitolo" Then
                    nriga = xmg
                    xmg = xmg + 1
                Else
                    nriga = voceimp.SelectSingleNode("N").InnerText
                End If

                ' For work items the Tipo text also serves as the item code: it is stored in
                ' NumeroVoce and later compared with each note's CodiceV.
                Dim vcodice As String = voceimp.SelectSingleNode("Tipo").InnerText
                If LCase(vcodice) = "capitolo" Then
                    TipoVoce = "capitolo"
                End If
                If LCase(vcodice) = "supercapitolo" Then
                    TipoVoce = "supercapitolo"
                End If
                Dim unemisura As String = String.Empty
                Dim prz As String = String.Empty
                Dim manodopera As String = String.Empty
                Dim costo As String = String.Empty
                Dim sman As String = String.Empty
                Dim numerosottovoci As Integer = 0
                Dim Parte1Arti As String = String.Empty
                Dim Parte1ArtiPerc As String = String.Empty
                Dim Parte2Arti As String = String.Empty
                Dim ContieneGruppoDiLavorazione As String = String.Empty
                Dim ManodoperaSottoCompArti As String = String.Empty
                Dim MaterialeSottoCompArti As String = String.Empty
                Dim AltroSottoCompArti As String = String.Empty
                Dim NoloSottoCompArti As String = String.Empty
                ' These three start empty for each item, so a work item with no ComponentiArti
                ' node gets empty values.
                Dim SottoComponentiArti As String = String.Empty
                Dim UnitaMisuraArti As String = String.Empty
                Dim unitaArti As String = String.Empty

                ' The default "1" matters only for work items, and those always overwrite it from
                ' their Cap node.
                Dim CapitoliClone As String = "1"

                If TipoVoce = "V" Then
                    'voce analisi

                    'aggiorna contatore
                    contatore = contatore + 1
                    ' The label text is rebuilt once per work item, and DoEvents lets it repaint
                    ' on each pass.
                    AppContext.Forms.ProgressForm.StatusLabel.Text = "Lettura voci prezziario in corso " & contatore.ToString & " di " & totaleVoci.ToString
                    Call Application.DoEvents()
                    AppContext.Forms.ProgressForm.StatusLabel.Refresh()

                    '-------------------------
                    'sulla lettura chiaramente non cambia nulla perche' servono solo per la stampa
                    'e la modifica cambia solo la formula
                    Dim occurenceComponentiArti As XmlNodeList = voceimp.SelectNodes("ComponentiArti")
                    ' When several ComponentiArti nodes exist, the last one's values win. A
                    ' ComponentiArti without a Tipo or Unitadimisura child throws.
                    For Each elem As XmlNode In occurenceComponentiArti
                        SottoComponentiArti = elem.SelectSingleNode("Tipo").InnerText
                        UnitaMisuraArti = elem.SelectSingleNode("Unitadimisura").InnerText
                    Next
                    '-------------------------------------

                    unemisura = voceimp.SelectSingleNode("UnMis").InnerText
                    ' Every child read in this block must exist. SelectSingleNode returns Nothing
                    ' for a missing child, reading InnerText then throws, and the whole load rolls
                    ' back.
                    prz = voceimp.SelectSingleNode("Nota").InnerText
                    manodopera = voceimp.SelectSingleNode("Manodopera").InnerText
                    costo = voceimp.SelectSingleNode("Costo").InnerText
                    sman = voceimp.SelectSingleNode("Sman").InnerText
                    ' numerosottovoci is an Integer, so this text must be numeric or the
                    ' conversion throws.
                    numerosottovoci = voceimp.SelectSingleNode("numerosottovoci").InnerText
                    unitaArti = voceimp.SelectSingleNode("UnMisArticolo").InnerText
                    Dim node As XmlNodeList = voceimp.SelectNodes("Prt1")
                    ' As with ComponentiArti, when several Prt1 nodes exist only the last supplies
                    ' these four values; with none they stay empty.
                    For Each ele As XmlNode In node
                        Parte1Arti = ele.SelectSingleNode("Unitadimisura").InnerText
                        Parte1ArtiPerc = ele.SelectSingleNode("PathRel").InnerText
                        Parte2Arti = ele.SelectSingleNode("Prt2").InnerText
                        ContieneGruppoDiLavorazione = ele.SelectSingleNode("ContieneGDL").InnerText
                    Next
                    ManodoperaSottoCompArti = voceimp.SelectSingleNode("ContieneManArt").InnerText
                    MaterialeSottoCompArti = voceimp.SelectSingleNode("ContieneMatArt").InnerText
                    AltroSottoCompArti = voceimp.SelectSingleNode("ContieneAltArt").InnerText
                    NoloSottoCompArti = voceimp.SelectSingleNode("ContieneNolArt").InnerText
                    CapitoliClone = voceimp.SelectSingleNode("Cap").InnerText
                Else
                    ' Chapter rows carry no component data. For a supercapitolo, the unit column
                    ' gets the fixed text "Cap" and the node's Unitadimisura text goes into the
                    ' ContieneMatArt slot instead.
                    SottoComponentiArti = String.Empty
                    If LCase(TipoVoce) = "supercapitolo" Then
                        UnitaMisuraArti = "Cap"
                        MaterialeSottoCompArti = voceimp.SelectSingleNode("Unitadimisura").InnerText
                    Else
                        UnitaMisuraArti = voceimp.SelectSingleNode("Unitadimisura").InnerText
                    End If

                End If
                ' With by True, capitolo and supercapitolo rows are skipped; work-item rows are
                ' written in both modes.
                If Not (by And (TipoVoce = "capitolo" Or TipoVoce = "supercapitolo")) Then

                    Dim riga1 As Integer = t.Rows.Add
                    Dim v As DataGridViewRow = t.Rows.Item(riga1)
                    With v
                        .Cells("NumeroVoce").Value = vcodice
                        .Cells("T").Value = TipoVoce
                        .Cells("N").Value = nriga
                        .Cells("UnMis").Value = unemisura
                        .Cells("Nota").Value = prz
                        .Cells("Manodopera").Value = manodopera
                        .Cells("ComponentiArti").Value = SottoComponentiArti
                        .Cells("ContieneManArt").Value = ManodoperaSottoCompArti
                        .Cells("Unitadimisura").Value = UnitaMisuraArti
                        .Cells("Costo").Value = costo
                        .Cells("Numero").Value = String.Empty
                        .Cells("Data").Value = String.Empty
                        .Cells("Totale").Value = String.Empty
                        .Cells("ManodoperaCS").Value = String.Empty
                        .Cells("AltroCS").Value = String.Empty
                        .Cells("Sman").Value = sman
                        .Cells("GC").Value = String.Empty
                        .Cells("CGS").Value = String.Empty
                        .Cells("numerosottovoci").Value = numerosottovoci
                        .Cells("Prt1").Value = Parte1Arti
                        .Cells("Prt1Perc").Value = Parte1ArtiPerc
                        .Cells("Prt2").Value = Parte2Arti
                        .Cells("ContieneGDL").Value = ContieneGruppoDiLavorazione
                        .Cells("UnMisArticolo").Value = unitaArti
                        .Cells("ContieneMatArt").Value = MaterialeSottoCompArti
                        .Cells("ContieneAltArt").Value = AltroSottoCompArti
                        .Cells("ContieneNolArt").Value = NoloSottoCompArti

                        If TipoVoce = "V" Then
                            ' CapitoliClone is text compared with numbers, so it must be numeric.
                            ' A value other than 0 or 1 leaves Cap unset on the scratch row.
                            If CapitoliClone = 0 Then
                                .Cells("Cap").Value = False
                            ElseIf CapitoliClone = 1 Then
                                .Cells("Cap").Value = True
                            End If
                        Else
                            .Cells("Cap").Value = String.Empty
                        End If
                    End With

                    ' A row that belongs to t cannot be added to e, so a detached clone is made
                    ' and the values are copied one cell at a time rather than left to Clone.
                    Dim v_temp As DataGridViewRow = v.Clone 'test aggiunta riga

                    For i = 0 To v.Cells.Count - 1 'test aggiunta riga
                        v_temp.Cells(i).Value = v.Cells(i).Value 'test aggiunta riga
                    Next 'test aggiunta riga

                    ' Removing the source row keeps the scratch grid empty, so its row indexes do
                    ' not grow across items.
                    t.Rows.Remove(v)

                    ' The index returned by Add locates the copy inside e, so Cap can be set again
                    ' on the row the user will actually see.
                    Dim riga As Integer = e.Rows.Add(v_temp) 'test aggiunta riga

                    Dim r As DataGridViewRow = e.Rows.Item(riga) 'test aggiunta riga

                    If TipoVoce = "V" Then
                        If CapitoliClone = 0 Then

                            r.Cells("Cap").Value = False

                        ElseIf CapitoliClone = 1 Then
                            ' In e, a checked Cap is stored as CheckState.Checked rather than the
                            ' True written on the scratch row, while an unchecked one stays False.
                            r.Cells("Cap").Value = System.Windows.Forms.CheckState.Checked

                        End If

                    End If

                    r = Nothing 'test aggiunta riga

                End If

                'voce analisi
                If TipoVoce = "V" Then
                    Dim xmn As Integer = 0
                    ' Every Note node is scanned for every work item, so the cost grows with items
                    ' times notes. Only notes whose CodiceV equals the item code become sub-rows,
                    ' and they keep document order.
                    For Each sottovoceimp In NotaNode

                        'riconsidero tutto come sottovoce
                        TipoVoce = "SV"

                        ' CodiceV and the item code are compared as numbers, so both must be
                        ' numeric text; otherwise the conversion throws and the load rolls back.
                        If CInt(sottovoceimp.SelectSingleNode("CodiceV").InnerText) = vcodice Then
                            xmn = xmn + 1
                            ' The note's Unitadimisura text sets the sub-item kind: "Articolo"
                            ' marks a linked article, and any other value produces a regular
                            ' sub-row.
                            Dim TipoSottoVoce As String = sottovoceimp.SelectSingleNode("Unitadimisura").InnerText
                            Dim CodArt As Integer = sottovoceimp.SelectSingleNode("VoceCollegata").InnerText

                            Dim RigaIncollata As Integer


                            If TipoSottoVoce = "Articolo" Then

                                ' Linked-article rows are written only when by is False. They
                                ' carry the linked code in N and "Art" as unit, with every other
                                ' column blank.
                                If by = False Then

                                    Dim riga As Integer = t.Rows.Add
                                    Dim r As DataGridViewRow = t.Rows.Item(riga)

                                    With r

                                        .Cells("NumeroVoce").Value = String.Empty

                                        .Cells("T").Value = "SVA"
                                        .Cells("N").Value = CodArt

                                        .Cells("UnMis").Value = String.Empty
                                        .Cells("Nota").Value = String.Empty
                                        .Cells("Manodopera").Value = String.Empty
                                        .Cells("ComponentiArti").Value = String.Empty
                                        .Cells("ContieneManArt").Value = String.Empty
                                        .Cells("Unitadimisura").Value = "Art"
                                        .Cells("Costo").Value = String.Empty
                                        .Cells("Numero").Value = String.Empty
                                        .Cells("Data").Value = String.Empty
                                        .Cells("Totale").Value = String.Empty
                                        .Cells("ManodoperaCS").Value = String.Empty
                                        .Cells("AltroCS").Value = String.Empty
                                        .Cells("Sman").Value = String.Empty
                                        .Cells("GC").Value = String.Empty
                                        .Cells("CGS").Value = String.Empty
                                        .Cells("numerosottovoci").Value = String.Empty
                                        .Cells("Prt1").Value = String.Empty
                                        .Cells("Prt1Perc").Value = String.Empty
                                        .Cells("Prt2").Value = String.Empty
                                        .Cells("ContieneGDL").Value = String.Empty
                                        .Cells("UnMisArticolo").Value = String.Empty
                                        .Cells("ContieneMatArt").Value = String.Empty
                                        .Cells("ContieneAltArt").Value = String.Empty
                                        .Cells("ContieneNolArt").Value = String.Empty
                                        .Cells("Cap").Value = String.Empty

                                        Dim v_temp As DataGridViewRow = r.Clone
                                        For ns = 0 To r.Cells.Count - 1
                                            v_temp.Cells(ns).Value = r.Cells(ns).Value
                                        Next
                                        ' Same detach-and-copy step as for item rows: the scratch
                                        ' row is dropped and its clone is appended to e.
                                        t.Rows.Remove(r)
                                        e.Rows.Add(v_temp)

                                    End With

                                End If
                            Else


                                ' NComp must be numeric text. It becomes the sub-row's NumeroVoce,
                                ' while the linked code goes into N.
                                Dim rcomp As Integer = sottovoceimp.SelectSingleNode("NComp").InnerText
                                Dim numeroIM As String = sottovoceimp.SelectSingleNode("Numero").InnerText


                                Dim nota0 As String = sottovoceimp.SelectSingleNode("Data").InnerText
                                Dim nota1 As String = sottovoceimp.SelectSingleNode("Totale").InnerText
                                Dim nota2 As String = sottovoceimp.SelectSingleNode("ManodoperaCS").InnerText
                                Dim nota3 As String = sottovoceimp.SelectSingleNode("AltroCS").InnerText
                                Dim nota4 As String = sottovoceimp.SelectSingleNode("GC").InnerText
                                Dim nota5 As String = sottovoceimp.SelectSingleNode("CGS").InnerText

                                RigaIncollata = t.Rows.Add
                                Dim sv As DataGridViewRow = t.Rows.Item(RigaIncollata)
                                ' Regular sub-rows are written whatever by is. They repeat the
                                ' parent item's fields (unit, Nota, cost, Prt values and the rest)
                                ' next to their own Numero and note columns, and Numero is passed
                                ' through ConvertValue.
                                With sv
                                    .Cells("NumeroVoce").Value = rcomp
                                    .Cells("T").Value = "SV"
                                    .Cells("N").Value = CodArt

                                    .Cells("UnMis").Value = unemisura
                                    .Cells("Nota").Value = prz
                                    .Cells("Manodopera").Value = manodopera
                                    .Cells("ComponentiArti").Value = SottoComponentiArti
                                    .Cells("ContieneManArt").Value = String.Empty
                                    .Cells("Unitadimisura").Value = TipoSottoVoce
                                    .Cells("Costo").Value = costo
                                    .Cells("Numero").Value = ConvertValue(numeroIM)
                                    .Cells("Data").Value = nota0
                                    .Cells("Totale").Value = nota1
                                    .Cells("ManodoperaCS").Value = nota2
                                    .Cells("AltroCS").Value = nota3
                                    .Cells("Sman").Value = sman
                                    .Cells("GC").Value = nota4
                                    .Cells("CGS").Value = nota5
                                    .Cells("numerosottovoci").Value = numerosottovoci
                                    .Cells("Prt1").Value = Parte1Arti
                                    .Cells("Prt1Perc").Value = Parte1ArtiPerc
                                    .Cells("Prt2").Value = Parte2Arti
                                    .Cells("ContieneGDL").Value = ContieneGruppoDiLavorazione
                                    .Cells("UnMisArticolo").Value = unitaArti
                                    .Cells("ContieneMatArt").Value = String.Empty
                                    .Cells("ContieneAltArt").Value = String.Empty
                                    .Cells("ContieneNolArt").Value = String.Empty
                                    .Cells("Cap").Value = String.Empty

                                    Dim sv_temp As DataGridViewRow = sv.Clone
                                    For ns = 0 To sv.Cells.Count - 1
                                        sv_temp.Cells(ns).Value = sv.Cells(ns).Value
                                    Next
                                    ' The scratch sub-row is removed before its detached copy is
                                    ' appended to e, as for every other row.
                                    t.Rows.Remove(sv)
                                    e.Rows.Add(sv_temp)

                                End With


                            End If
                        End If
                    Next

                End If

            Next

            ' These markers go to the log between sections, so the last one written shows which
            ' section a failed load reached.
            Call WriteLogEntry("Carica3")
            ' Each ElencoPrezzi node becomes one MainTable row, with the values passed in the
            ' table's column order; every named child must exist.
            For Each noing As XmlNode In NodoVoci
                ' Only the text before the first space of Data is parsed with CDate, which drops
                ' any time part and uses the current culture's date format.
                MainForm2.MainTable.Rows.Add(noing.SelectSingleNode("Numero").InnerText, CDate(Split(noing.SelectSingleNode("Data").InnerText, " "c)(0)), noing.SelectSingleNode("Assegnoz").InnerText, noing.SelectSingleNode("Inquadr").InnerText, noing.SelectSingleNode("Qualifica").InnerText, noing.SelectSingleNode("ImportoHRif").InnerText, noing.SelectSingleNode("IncidenzaR").InnerText, noing.SelectSingleNode("lIn").InnerText, noing.SelectSingleNode("Testo").InnerText, noing.SelectSingleNode("MRIF").InnerText)
            Next
            Call WriteLogEntry("Carica4")
            ' Unlike the other sections, every child of an Areelavoro node is optional and falls
            ' back to 0 or empty text when missing.
            For Each elpr As XmlNode In VociIndexNode

                Dim ndl As Double = 0
                Dim nav1 As Double = 0
                Dim ntn1 As Double = 0
                Dim nin1 As Double = 0
                Dim ngn1 As Double = 0

                Dim grdl As String = String.Empty
                Dim gav1 As String = String.Empty
                Dim gtn1 As String = String.Empty
                Dim gin1 As String = String.Empty
                Dim ggn1 As String = String.Empty

                Dim xpg As Integer = 0
                Dim absx As String = String.Empty

                Dim zpg As Integer = 0
                Dim zabsx As String = String.Empty

                Dim nrma As Integer = 0

                Dim nMdo As Integer = 0
                Dim nrma2 As Integer = 0
                Dim nnrg As Integer = 0
                ' nidVoce has no initializer, but an Integer starts at 0, so a missing IdVoce
                ' yields 0.
                Dim nidVoce As Integer


                If elpr.SelectSingleNode("IdVoce") IsNot Nothing Then
                    nidVoce = elpr.SelectSingleNode("IdVoce").InnerText
                End If

                If elpr.SelectSingleNode("lQta") IsNot Nothing Then
                    ' Children that are present are converted implicitly from text to Double or
                    ' Integer. Non-numeric text throws and rolls back the whole load.
                    ndl = elpr.SelectSingleNode("lQta").InnerText
                End If
                If elpr.SelectSingleNode("lAvg2") IsNot Nothing Then
                    nav1 = elpr.SelectSingleNode("lAvg2").InnerText
                End If
                If elpr.SelectSingleNode("lTn2") IsNot Nothing Then
                    ntn1 = elpr.SelectSingleNode("lTn2").InnerText
                End If
                If elpr.SelectSingleNode("lIn2") IsNot Nothing Then
                    nin1 = elpr.SelectSingleNode("lIn2").InnerText
                End If
                If elpr.SelectSingleNode("lGn2") IsNot Nothing Then
                    ngn1 = elpr.SelectSingleNode("lGn2").InnerText
                End If

                If elpr.SelectSingleNode("lDelta") IsNot Nothing Then
                    grdl = elpr.SelectSingleNode("lDelta").InnerText
                End If
                If elpr.SelectSingleNode("lAvg") IsNot Nothing Then
                    gav1 = elpr.SelectSingleNode("lAvg").InnerText
                End If
                If elpr.SelectSingleNode("lTn") IsNot Nothing Then
                    gtn1 = elpr.SelectSingleNode("lTn").InnerText
                End If
                If elpr.SelectSingleNode("lIn") IsNot Nothing Then
                    gin1 = elpr.SelectSingleNode("lIn").InnerText
                End If
                If elpr.SelectSingleNode("lGn") IsNot Nothing Then
                    ggn1 = elpr.SelectSingleNode("lGn").InnerText
                End If


                'aPages
                If elpr.SelectSingleNode("aPages") IsNot Nothing Then
                    xpg = elpr.SelectSingleNode("aPages").InnerText
                End If
                If elpr.SelectSingleNode("absX") IsNot Nothing Then
                    absx = elpr.SelectSingleNode("absX").InnerText
                End If

                If elpr.SelectSingleNode("aPags") IsNot Nothing Then
                    zpg = elpr.SelectSingleNode("aPags").InnerText
                End If
                If elpr.SelectSingleNode("abs") IsNot Nothing Then
                    zabsx = elpr.SelectSingleNode("abs").InnerText
                End If

                If elpr.SelectSingleNode("Numero") IsNot Nothing Then
                    nrma = elpr.SelectSingleNode("Numero").InnerText
                End If
                If elpr.SelectSingleNode("nMdo") IsNot Nothing Then
                    nMdo = elpr.SelectSingleNode("nMdo").InnerText
                End If
                If elpr.SelectSingleNode("nRowID") IsNot Nothing Then
                    nrma2 = elpr.SelectSingleNode("nRowID").InnerText
                End If
                If elpr.SelectSingleNode("nNoteRig") IsNot Nothing Then
                    nnrg = elpr.SelectSingleNode("nNoteRig").InnerText
                End If


                ' The argument order must match DetailTable's column order, since Rows.Add fills
                ' the columns by position.
                MainForm2.DetailTable.Rows.Add(nidVoce, ndl, nav1, ntn1, nin1, ngn1, grdl, gav1, gtn1, gin1, ggn1, xpg, absx, zpg, zabsx, nrma, nMdo, nrma2, nnrg)

            Next

            Call WriteLogEntry("Carica5")

            AppContext.Forms.ProgressForm.Close()

            ' On success the same grid that was passed in is returned; the failure path ends
            ' without a Return, so the caller receives Nothing.
            Return e


        Catch

            MessageBox.Show("Errore nel caricamento del prezziario XML")
            Dim v_ As String

            v_ = "Caricamento prezziario "
            Call WriteLogEntry(v_)
            ' The error is reported three ways: a message box for the user, the plain log, and
            ' ErrorLogger.
            ErrorLogger.LogError(v_, True)

            GridEditorForm.IsReadOnly = False

            ' Rollback runs only if the snapshot was taken. Rows are removed again and again at
            ' eInizio, because each removal shifts the next loaded row into that slot. Example:
            ' eTotale 4 and Count 9 after loading give five removals at index 3, leaving the
            ' original three rows and the placeholder.
            If eInizio >= 0 Then
                For k As Integer = 1 To e.Rows.Count - eTotale
                    e.Rows.RemoveAt(eInizio)
                Next
                ' Loading only appends to both tables, so trimming from the end back to the
                ' recorded counts removes exactly the rows this load added.
                While MainForm2.MainTable.Rows.Count > mainTotale
                    MainForm2.MainTable.Rows.RemoveAt(MainForm2.MainTable.Rows.Count - 1)
                End While
                While MainForm2.DetailTable.Rows.Count > detailTotale
                    MainForm2.DetailTable.Rows.RemoveAt(MainForm2.DetailTable.Rows.Count - 1)
                End While
            End If

            AppContext.Forms.ProgressForm.Close()

            ' Admin mode, switched on at the start of the load, is turned off again only on this
            ' failure path.
            GridEditorForm.IsAdminMode = False

        End Try


    End Function
    ''' <summary>
    ''' This two-argument overload shares its name with the three-argument function, so calls
    ''' resolve by argument count. It copies the grid into GridEditorForm.DetailTable through
    ''' FillTableFromGrid and hands the table and path to ExportToXml. Exceptions are not caught and
    ''' reach the caller.
    ''' </summary>
    Sub LoadGridFromXml(ByVal e As DataGridView, ByVal [as] As String)

        FillTableFromGrid(e, GridEditorForm.DetailTable, False)
        ExportToXml(GridEditorForm.DetailTable, [as])

    End Sub
    ''' <summary>
    ''' Same sequence as the overload above, with ScaleRowValues applied to the table between
    ''' filling and exporting. Any exception from the three steps is logged with its full text and
    ''' then swallowed, so the caller gets no sign of failure.
    ''' </summary>
    Sub LoadGridFromXmlSafe(ByVal e As DataGridView, ByVal [as] As String)

        Try
            FillTableFromGrid(e, GridEditorForm.DetailTable, False)
            ScaleRowValues(GridEditorForm.DetailTable)
            ExportToXml(GridEditorForm.DetailTable, [as])

        Catch ex As Exception
            WriteLogEntry(ex.ToString)
        End Try
    End Sub

End Module
