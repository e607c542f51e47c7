' Turns XML files into rows of the form's data tables and answers lookups over a grid built with
' the same columns. LoadItemsFromXml copies flat /elenco/articolo records into
' GridEditorForm.MainTable. LoadGroupedReport reads /prezziario articles and their articolo_cat
' components into GridEditorForm.ChangeTable, writing each "A" row followed by its "SA" rows and
' then rolling component amounts and totals up into the parent. LoadGroupedReport also leaves the
' greatest start date, its last movement and the article count in GridEditorForm's DefaultHeader,
' PendingFilter and DefaultFooter. The two Find functions read a DataGridView's tipo, indici,
' codice and idtemp cells, and FindParentCategory relies on components sitting below their "A"
' row.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Data.SqlClient

Partial Module ActivationState

#Region "Funzioni elenchi dinamici DataGrid"
    ''' <summary>
    ''' Returns "0" when the row is neither an article nor a component, or when no "A" row is found
    ''' above it. Only "A" rows count as parents, and the upward scan includes row 0.
    ''' </summary>
    Function FindParentCategory(ByVal rowIndex As Integer, ByVal grid As DataGridView) As Object
        ' The scan starts one row above rowIndex; for row 0 it starts at -1 and the loop body
        ' never runs.
        Dim parentValue As String = "0" : Dim rowType As String : Dim index As Integer = rowIndex - 1
        rowType = grid.Rows(rowIndex).Cells("tipo").Value
        ' Article rows are their own parent and return their own indici value; any other tipo
        ' falls through and keeps "0".
        If rowType = "A" Or rowType = "articolo_base" Then
            parentValue = grid.Rows(rowIndex).Cells("indici").Value
        ElseIf rowType = "SA" Or rowType = "SubArticolo" Or rowType = "ComponenteArticolo" Then
            Do While index >= 0
                If grid.Rows(index).Cells("tipo").Value = "A" Then
                    parentValue = grid.Rows(index).Cells("indici").Value
                    ' Setting index to -1 ends the Do While at the nearest "A" row above, so a
                    ' component belongs to the closest preceding article, not to any earlier one.
                    index = -1
                Else
                    index = index - 1
                End If
            Loop
        End If
        FindParentCategory = parentValue
    End Function
    ''' <summary>
    ''' Scans every row without stopping, so when several "A" rows share the codice key, the idtemp
    ''' of the last one wins; with no match it returns "0". Rows of type articolo_base are never
    ''' matched.
    ''' </summary>
    Function FindRowValueByKey(ByVal key As String, ByVal grid As DataGridView) As Object
        Dim result As String = "0"
        For Each row In grid.Rows
            If row.Cells("tipo").Value = "A" And row.Cells("codice").Value = key Then result = row.Cells("idtemp").Value
        Next
        FindRowValueByKey = result
    End Function
    Function LoadItemsFromXml(ByVal fileName As String) As Object
        Try
            Dim xmlDoc As New XmlDocument
            Dim table As DataTable = GridEditorForm.MainTable
            ' With no resolver, Load does not fetch external DTDs or entities the file refers to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(fileName)
            ' The path is absolute, so only articolo elements directly under a root named elenco
            ' are read; any other root gives an empty list and an unchanged table.
            Dim nodes As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("/elenco/articolo")
            Dim rowIndex As Integer = 0
            For Each node As XmlNode In nodes
                ' Each child element is required: a missing one makes SelectSingleNode return
                ' Nothing, InnerText throws, and the Catch ends the whole load with the rows
                ' already added left in the table.
                Dim code As String = node.SelectSingleNode("codice").InnerText
                ' Only the text before the first space is converted to DateTime, dropping any time
                ' part, so text of the form "D T" becomes the date D.
                Dim dateValue As DateTime = Split(node.SelectSingleNode("data").InnerText, " ")(0)
                ' These Integer conversions throw on non-numeric text, which also lands in the
                ' Catch.
                Dim articleId As Integer = node.SelectSingleNode("idarticolo").InnerText
                Dim sourceDocumentId As Integer = node.SelectSingleNode("iddocprovenienza").InnerText
                Dim freeGoodsId As Integer = node.SelectSingleNode("idmercelibera").InnerText
                Dim description As String = node.SelectSingleNode("descrizione").InnerText
                Dim category2013 As String = node.SelectSingleNode("c_catprevigen2013").InnerText
                Dim category2014 As String = node.SelectSingleNode("c_catprevigen2014").InnerText
                Dim category2015 As String = node.SelectSingleNode("c_catprevigen2015").InnerText
                Dim category2016 As String = node.SelectSingleNode("c_catprevigen2016").InnerText
                Dim category2017 As String = node.SelectSingleNode("c_catprevigen2017").InnerText
                Dim category2018 As String = node.SelectSingleNode("c_catprevigen2018").InnerText
                ' rowIndex counts from 0, so the values land in the row just added only when
                ' MainTable starts empty.
                table.Rows.Add()
                table.Rows.Item(rowIndex).Item("codice") = code
                table.Rows.Item(rowIndex).Item("data") = dateValue
                table.Rows.Item(rowIndex).Item("idarticolo") = articleId
                table.Rows.Item(rowIndex).Item("iddocprovenienza") = sourceDocumentId
                table.Rows.Item(rowIndex).Item("idmercelibera") = freeGoodsId
                table.Rows.Item(rowIndex).Item("descrizione") = description
                ' An empty category becomes 0 and any other text is stored as read, e.g. "" gives
                ' 0 and "12" gives "12"; the same rule repeats for each year column.
                If category2013.ToString = String.Empty Then
                    table.Rows.Item(rowIndex).Item("c_catprevigen2013") = 0
                Else
                    table.Rows.Item(rowIndex).Item("c_catprevigen2013") = category2013
                End If
                If category2014.ToString = String.Empty Then
                    table.Rows.Item(rowIndex).Item("c_catprevigen2014") = 0
                Else
                    table.Rows.Item(rowIndex).Item("c_catprevigen2014") = category2014
                End If
                If category2015.ToString = String.Empty Then
                    table.Rows.Item(rowIndex).Item("c_catprevigen2015") = 0
                Else
                    table.Rows.Item(rowIndex).Item("c_catprevigen2015") = category2015
                End If
                If category2016.ToString = String.Empty Then
                    table.Rows.Item(rowIndex).Item("c_catprevigen2016") = 0
                Else
                    table.Rows.Item(rowIndex).Item("c_catprevigen2016") = category2016
                End If
                If category2017.ToString = String.Empty Then
                    table.Rows.Item(rowIndex).Item("c_catprevigen2017") = 0
                Else
                    table.Rows.Item(rowIndex).Item("c_catprevigen2017") = category2017
                End If
                If category2018.ToString = String.Empty Then
                    table.Rows.Item(rowIndex).Item("c_catprevigen2018") = 0
                Else
                    table.Rows.Item(rowIndex).Item("c_catprevigen2018") = category2018
                End If
                rowIndex = rowIndex + 1
            Next
            ' On failure the function leaves through the Catch without assigning a result, so
            ' callers get Nothing.
            LoadItemsFromXml = table
        Catch ex As Exception
            ' The user sees a message box and the same fixed text goes to WriteLogEntry and
            ' ErrorLogger.yw; the exception's own message is not recorded.
            MessageBox.Show("Errore durante il caricamento dell' elenco !")
            Dim errorMessage As String = "Errore durante il caricamento dell' elenco articoli."
            WriteLogEntry(errorMessage)
            ErrorLogger.yw(errorMessage, True)
        End Try
    End Function
    ''' <summary>
    ''' Builds the grouped price list in ChangeTable: articles in ascending idtemp order, each "A"
    ''' article followed by its components, with the parent's ammontare and normalpricetotal set to
    ''' sums over those components. Returns the table, or Nothing after an error.
    ''' </summary>
    Function LoadGroupedReport(ByVal fileName As String) As Object
        Try
            ' These reset values are the baseline for the start-date comparison below, and they
            ' stay in place if loading fails early.
            GridEditorForm.DefaultHeader = "0" : GridEditorForm.PendingFilter = String.Empty : GridEditorForm.DefaultFooter = "0"
            Dim xmlDoc As New XmlDocument, table As DataTable = GridEditorForm.ChangeTable
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(fileName)
            Dim articleNodes As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("/prezziario/articolo")
            Dim componentNodes As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("/prezziario/articolo_cat")
            Dim articlesById As New Dictionary(Of Integer, XmlNode)
            For Each articleNode As XmlNode In articleNodes
                Dim tempId As Integer = articleNode.SelectSingleNode("idtemp").InnerText
                ' Dictionary.Add throws on a repeated idtemp, so a duplicate aborts the whole load
                ' through the Catch.
                articlesById.Add(tempId, articleNode)
            Next
            ' Sorting the keys makes row order follow ascending idtemp regardless of order in the
            ' file; e.g. idtemp 7, 2, 5 are emitted as 2, 5, 7.
            GridEditorForm.DefaultFooter = articlesById.Count : Dim sortedIds As List(Of Integer) = articlesById.Keys.ToList : sortedIds.Sort()
            For Each id In sortedIds
                Dim node As XmlNode = articlesById(id)
                Dim rowType As String = "A" : Dim tempId As Integer = node.SelectSingleNode("idtemp").InnerText
                Dim articleId As String = node.SelectSingleNode("idarticolo").InnerText
                ' The check ignores case, so "Articolo_Base" also yields an articolo_base row,
                ' which reads only its own descrizione and keeps empty defaults for everything
                ' else.
                If LCase(articleId) = "articolo_base" Then rowType = "articolo_base"
                Dim note As String = String.Empty, previousCategory As String = String.Empty, fixedNote As String = String.Empty
                Dim unit As String = String.Empty, category2013 As String = String.Empty, level As Integer = 0
                Dim materialDescription As String = String.Empty, materialCode As String = String.Empty, materialUnit As String = String.Empty
                Dim materialQuantity As String = String.Empty, laborIncluded As String = String.Empty, labor As String = String.Empty
                Dim laborAccessory As String = String.Empty, processingTime As String = String.Empty
                Dim finished As String = "0" : Dim indexValue As String, description As String, totalPrice As String
                Dim startDate As String = node.SelectSingleNode("datainizio").InnerText : Dim lastMovement As String = node.SelectSingleNode("ultimomovimento").InnerText
                ' In a one-line If, both colon-separated assignments depend on the test, so
                ' PendingFilter always pairs with the start date kept in DefaultHeader. The test
                ' compares strings character by character, so "9" beats "10".
                If startDate > GridEditorForm.DefaultHeader Then GridEditorForm.DefaultHeader = startDate : GridEditorForm.PendingFilter = lastMovement
                If rowType = "A" Then
                    Dim indexNodes As XmlNodeList = node.SelectNodes("indici")
                    ' Each pass overwrites indexValue and description, so only the last indici
                    ' element counts; with none, both stay Nothing.
                    For Each indexNode As XmlNode In indexNodes
                        indexValue = indexNode.SelectSingleNode("indice").InnerText
                        description = indexNode.SelectSingleNode("descrizione").InnerText
                    Next
                    note = node.SelectSingleNode("note").InnerText
                    fixedNote = node.SelectSingleNode("note_fisse").InnerText
                    unit = node.SelectSingleNode("unmis").InnerText
                    category2013 = node.SelectSingleNode("c_catprevigen2013").InnerText
                    level = node.SelectSingleNode("livello").InnerText
                    totalPrice = node.SelectSingleNode("prezzo_totale").InnerText
                    Dim materialNodes As XmlNodeList = node.SelectNodes("materiali")
                    ' Likewise only the last materiali element survives; with none, the material
                    ' fields stay empty.
                    For Each materialNode As XmlNode In materialNodes
                        materialDescription = materialNode.SelectSingleNode("descrizione").InnerText
                        materialCode = materialNode.SelectSingleNode("codmat").InnerText
                        materialUnit = materialNode.SelectSingleNode("unmisMateriale").InnerText
                        materialQuantity = materialNode.SelectSingleNode("quantitaMateriale").InnerText
                    Next
                    laborIncluded = node.SelectSingleNode("manodopera_inclusa").InnerText
                    labor = node.SelectSingleNode("mano_opera").InnerText
                    laborAccessory = node.SelectSingleNode("mano_opera_acc").InnerText
                    processingTime = node.SelectSingleNode("tempistica_lavorazione").InnerText
                    finished = node.SelectSingleNode("terminato").InnerText
                Else
                    indexValue = String.Empty : description = node.SelectSingleNode("descrizione").InnerText
                End If
                ' 0 = 1 is False, so the whole test is True and every article, articolo_base
                ' included, gets a row.
                If (0 = 1 And rowType = "articolo_base") = False Then
                    table.Rows.Add()
                    ' Addressing Count - 1 targets the row just appended, whatever the table held
                    ' before.
                    With table.Rows.Item(table.Rows.Count - 1)
                        .Item("codice") = articleId
                        .Item("tipo") = rowType
                        .Item("idtemp") = tempId
                        .Item("note") = note
                        .Item("cat_previgente") = previousCategory
                        .Item("note_fisse") = fixedNote
                        .Item("indici") = indexValue
                        .Item("manodopera_inclusa") = laborIncluded
                        .Item("descrizione") = description
                        .Item("unmis") = unit
                        .Item("c_catprevigen2015") = String.Empty
                        .Item("c_catprevigen2018") = String.Empty
                        .Item("c_catprevigen2017") = String.Empty
                        .Item("c_catprevigen2016") = String.Empty
                        .Item("ammontare") = String.Empty
                        .Item("c_catprevigen2013") = category2013
                        .Item("normalpricetotal") = String.Empty
                        .Item("pr_ingb") = String.Empty
                        .Item("livello") = level
                        .Item("materiali") = materialDescription
                        .Item("descmat") = materialCode
                        .Item("unmisMateriale") = materialUnit
                        .Item("quantitaMateriale") = materialQuantity
                        .Item("prezzo_totale") = totalPrice
                        .Item("mano_opera") = labor
                        .Item("mano_opera_acc") = laborAccessory
                        .Item("tempistica_lavorazione") = processingTime
                        ' Only 0 and 1 map to False and True; other numbers leave terminato unset,
                        ' and non-numeric text throws into the Catch.
                        If CDbl(finished) = 0.0 Then
                            .Item("terminato") = False
                        ElseIf CDbl(finished) = 1.0 Then
                            .Item("terminato") = True
                        End If
                        .Item("datainizio") = startDate
                        .Item("ultimomovimento") = lastMovement
                    End With
                End If
                If rowType = "A" Then
                    Dim parentRowIndex As Integer = table.Rows.Count - 1 : Dim amountSum As Double = 0.0
                    For Each componentNode As XmlNode In componentNodes
                        rowType = "SA"
                        ' Components link by the parent's idarticolo, not its idtemp: a component
                        ' with idtemp 12 attaches to the article whose idarticolo is "12". Every
                        ' articolo_cat node is checked again for each article.
                        If CInt(componentNode.SelectSingleNode("idtemp").InnerText) = CDbl(articleId) Then
                            Dim componentDescription As String = componentNode.SelectSingleNode("descrizione").InnerText
                            ' The component row takes its idtemp from idmercelibera and its codice
                            ' from iddocprovenienza, while note, unit, level, materials, total
                            ' price and dates are copied from the parent.
                            Dim componentTempId As Integer = componentNode.SelectSingleNode("idmercelibera").InnerText
                            Dim componentCode As Integer = componentNode.SelectSingleNode("iddocprovenienza").InnerText
                            Dim componentCategory2015 As String = componentNode.SelectSingleNode("c_catprevigen2015").InnerText
                            Dim componentCategory2018 As String = componentNode.SelectSingleNode("c_catprevigen2018").InnerText
                            Dim componentCategory2017 As String = componentNode.SelectSingleNode("c_catprevigen2017").InnerText
                            Dim componentCategory2016 As String = componentNode.SelectSingleNode("c_catprevigen2016").InnerText
                            Dim componentAmount As String = componentNode.SelectSingleNode("ammontare").InnerText
                            Dim componentTotal As String = componentNode.SelectSingleNode("normalpricetotal").InnerText
                            ' Non-numeric amounts are skipped in the sum but still stored on the
                            ' row; e.g. "3", "" and "4" give a parent ammontare of 7.
                            If IsNumeric(componentAmount) Then amountSum += componentAmount
                            Dim componentPrice As String = componentNode.SelectSingleNode("pr_ingb").InnerText
                            table.Rows.Add()
                            Dim componentRow As DataRow = table.Rows.Item(table.Rows.Count - 1)
                            componentRow.Item("codice") = componentCode
                            componentRow.Item("tipo") = "SA"
                            componentRow.Item("idtemp") = componentTempId
                            componentRow.Item("note") = note
                            componentRow.Item("cat_previgente") = previousCategory
                            componentRow.Item("note_fisse") = fixedNote
                            componentRow.Item("indici") = indexValue
                            componentRow.Item("manodopera_inclusa") = String.Empty
                            componentRow.Item("descrizione") = componentDescription
                            componentRow.Item("unmis") = unit
                            componentRow.Item("c_catprevigen2015") = componentCategory2015
                            componentRow.Item("c_catprevigen2018") = componentCategory2018
                            componentRow.Item("c_catprevigen2017") = componentCategory2017
                            componentRow.Item("c_catprevigen2016") = componentCategory2016
                            componentRow.Item("ammontare") = componentAmount
                            componentRow.Item("c_catprevigen2013") = category2013
                            componentRow.Item("normalpricetotal") = componentTotal
                            componentRow.Item("pr_ingb") = componentPrice
                            componentRow.Item("livello") = level
                            componentRow.Item("materiali") = materialDescription
                            componentRow.Item("descmat") = materialCode
                            componentRow.Item("unmisMateriale") = materialUnit
                            componentRow.Item("quantitaMateriale") = materialQuantity
                            componentRow.Item("prezzo_totale") = totalPrice
                            componentRow.Item("mano_opera") = String.Empty
                            componentRow.Item("mano_opera_acc") = String.Empty
                            componentRow.Item("tempistica_lavorazione") = String.Empty
                            componentRow.Item("terminato") = String.Empty
                            componentRow.Item("datainizio") = startDate
                            componentRow.Item("ultimomovimento") = lastMovement
                        End If
                    Next
                    ' Written after the component loop, so an article without components gets 0.
                    table.Rows.Item(parentRowIndex).Item("ammontare") = amountSum
                End If
            Next
            Dim outerIndex As Integer = 0, innerIndex As Integer = 0
            ' In this second pass, each "A" row's normalpricetotal becomes the sum over the
            ' unbroken run of "SA" rows directly below it.
            For outerIndex = 0 To table.Rows.Count - 1
                If table.Rows.Item(outerIndex).Item("tipo") = "A" Then
                    Dim sum As Double = 0.0 : innerIndex = outerIndex + 1
                    ' An "A" row in the last position is skipped and keeps its empty
                    ' normalpricetotal; one followed directly by a non-SA row gets 0.
                    If innerIndex <= table.Rows.Count - 1 Then
                        Do While table.Rows.Item(innerIndex).Item("tipo") = "SA"
                            ' Each value is converted to Double; text that can't be converted
                            ' throws, and the Catch ends the load.
                            sum += table.Rows.Item(innerIndex).Item("normalpricetotal")
                            ' Leaving at the last row keeps innerIndex from running past the table
                            ' when a run of SA rows reaches the end.
                            If innerIndex >= table.Rows.Count - 1 Then Exit Do
                            innerIndex = innerIndex + 1
                        Loop
                        table.Rows.Item(outerIndex).Item("normalpricetotal") = sum
                    End If
                End If
            Next
            LoadGroupedReport = table
        Catch ex As Exception
            ' Reporting is the same as in LoadItemsFromXml; GridEditorForm's header, filter and
            ' footer keep whatever values were set before the failure.
            MessageBox.Show("Errore durante il caricamento dell' elenco !")
            Dim errorMessage As String = "Errore durante il caricamento dell' elenco articoli."
            WriteLogEntry(errorMessage)
            ErrorLogger.yw(errorMessage, True)
        End Try
    End Function
#End Region


End Module
