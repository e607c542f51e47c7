' Builds the data for a price-list report from the rows of the price list form's grid, and shows
' it in a local report viewer when the form loads. Each grid row is copied into a DataTable row by
' column name. The row's "cod" cell then decides whether the row is kept, while counters carried
' from row to row number the categories, image rows and description rows. The finished table is
' bound to the report as "dbds". Header values from the entry editing form and the main form's
' detail table are passed as report parameters.
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Public Class ReportForm5


    Public Sub LoadReport(sender As Object, e As EventArgs) Handles Me.Load

        Try

            ' The table's first columns copy the grid's column names, so each cell can be copied
            ' by name below.
            Dim DS As New DataTable
            For m As Integer = 0 To AppContext.Forms.PriceListForm.PriceGrid.Columns.Count - 1
                DS.Columns.Add(AppContext.Forms.PriceListForm.PriceGrid.Columns(m).Name)
            Next
            Dim RowLen As Integer = 1
            Dim NumRow As Integer = 0
            Dim CodeCat As String = String.Empty
            Dim DesCat As String = String.Empty
            Dim PriceArt As Decimal = 0
            Dim NumDS As Integer = 0
            Dim ColDSCount As Integer = AppContext.Forms.PriceListForm.PriceGrid.Columns.Count + 1

            DS.Columns.Add("_Rip")
            DS.Columns("_Rip").DataType = System.Type.GetType("System.String")
            DS.Columns("_Rip").DefaultValue = NumRow.ToString

            DS.Columns.Add("_Row").DefaultValue = RowLen
            DS.Columns.Add("_Price")
            DS.Columns("_Price").DataType = System.Type.GetType("System.Int32")
            DS.Columns("_Price").DefaultValue = 0
            DS.Columns.Add("_Img")
            DS.Columns("_Img").DataType = System.Type.GetType("System.String")
            For Each row In AppContext.Forms.PriceListForm.PriceGrid.Rows
                Dim dataRow As DataRow = DS.NewRow()
                For i As Integer = 0 To AppContext.Forms.PriceListForm.PriceGrid.Columns.Count - 1
                    dataRow(AppContext.Forms.PriceListForm.PriceGrid.Columns(i).Name) = row.Cells(AppContext.Forms.PriceListForm.PriceGrid.Columns(i).Name).Value
                Next

                ' The table adds only _Rip, _Row, _Price and _Img itself, so _Ord, _Code, _Des,
                ' _Rend, cat, Cost and Price must be grid columns; otherwise the row indexer
                ' throws and the Catch runs. RowLen starts at 1 and grows on each "desc" row, so
                ' rows after the second "desc" get 3.
                dataRow("_Ord") = RowLen

                '*** Check Repetition - CAT
                If LCase(row.Cells("cod").Value) = "category" Then
                    ' CodeCat carries forward to the catdesc and image rows that follow, until the
                    ' next category row.
                    CodeCat = row.Cells("cat").Value

                    NumDS += 1
                    NumRow += 1
                    ' NumDS counts categories: rows under the first category get _Code 1, rows
                    ' under the second get 2.
                    dataRow("_Code") = NumDS

                    '*** Add CAT to dataset
                    DS.Rows.Add(dataRow)
                End If

                '*** Check Repetition - CAT DESC
                If LCase(row.Cells("cod").Value) = "catdesc" Then
                    dataRow("cat") = CodeCat
                    dataRow("_Des") = DesCat

                    dataRow("_Code") = NumDS

                    dataRow("_Price") = Convert.ToDouble(dataRow("Cost"))

                    If IsNumeric(dataRow("Price")) Then
                        dataRow("Price") = Math.Round(CDbl(dataRow("Price")), 2)
                        ' The running total weights each price by the row's _Rend value.
                        PriceArt += dataRow("_Rend") * dataRow("Price")
                    ElseIf dataRow("Price") IsNot Nothing And dataRow("Price").ToString <> "" And dataRow("Price").ToString <> String.Empty And dataRow("Price").ToString <> "er" Then

                        ' A price such as "12er" is cut at "er", giving "12", then converted to
                        ' 12.
                        dataRow("Price") = CDbl(Split(dataRow("Price"), "er")(0))
                        PriceArt += dataRow("_Rend") * dataRow("Price")
                    End If

                End If

                '*** Concat Article
                If LCase(row.Cells("cod").Value) = "_img" Then
                    NumRow += 1


                    ' An image row is kept only when its path is non-empty and the file exists.
                    ' Otherwise it still advances NumRow.
                    If row.Cells("Img").Value <> String.Empty AndAlso IO.File.Exists(row.Cells("Img").Value) Then
                        dataRow("cat") = CodeCat
                        dataRow("_Code") = NumDS
                        dataRow("_Des") = String.Empty
                        dataRow("_Img") = New Uri(row.Cells("Img").Value).AbsoluteUri

                        DS.Rows.Add(dataRow)
                    End If
                End If

                If LCase(row.Cells("cod").Value) = "text" Then
                    ' This adds a separate row whose two values fill the table's first two columns
                    ' in order, with defaults elsewhere. The copied dataRow is not added for
                    ' "text".
                    DS.Rows.Add(row.Cells("des").Value, row.Cells("abs").Value)
                End If

                '*** Desc Article
                If LCase(row.Cells("cod").Value) = "desc" Then
                    ' Description rows are never added themselves. They only advance the counters
                    ' used by later rows.
                    RowLen += 1
                    NumRow += 1
                Else
                    RowLen = RowLen
                End If


                If LCase(row.Cells("cod").Value) = "article" Then
                    DS.Rows.Add(dataRow)
                End If
                ' For kinds already added, this updates the stored row. For example, a category
                ' after one image row gets "2".
                dataRow("_Rip") = NumRow

            Next

            Dim ReportDS = New ReportDataSource("dbds", DS)

            Me.ReportViewer1.LocalReport.DataSources.Clear()
            ' The relative path is resolved against the process's working directory.
            Me.ReportViewer1.LocalReport.ReportPath = "rpPrezziario.rdlc"
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDS)

            ' Needed for the file URIs in _Img and the LogoApp parameter.
            Me.ReportViewer1.LocalReport.EnableExternalImages = True

            ' Each parameter below is set only when its value is non-empty, so the report keeps
            ' its own value otherwise.
            If MainForm2.RecordLocation <> String.Empty Then
                Dim logoUri As String = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim Param1 As New ReportParameter("LogoApp", logoUri)
                Me.ReportViewer1.LocalReport.SetParameters(Param1)
            End If

            If EntryEditForm._fullTitle <> String.Empty Then
                Dim Param2 As New ReportParameter("TablesPart", EntryEditForm._fullTitle)
                Me.ReportViewer1.LocalReport.SetParameters(Param2)
            End If

            If AppContext.Forms.EntryEditForm.SummaryTextBox.Text <> String.Empty Then
                Dim Param As New ReportParameter("INT_TITLE", AppContext.Forms.EntryEditForm.SummaryTextBox.Text)
                Me.ReportViewer1.LocalReport.SetParameters(Param)
            End If
            If AppContext.Forms.EntryEditForm.NotesTextBox.Text <> String.Empty Then
                Dim Param1 As New ReportParameter("DocData", EntryEditForm._notesText)
                Me.ReportViewer1.LocalReport.SetParameters(Param1)
            End If

            ' Unlike the others, this parameter is always set.
            Dim Param3 As New ReportParameter("ParamRip", CStr(EntryEditForm._selectedDate))
            Me.ReportViewer1.LocalReport.SetParameters(Param3)

            ' Only the first row of the detail table supplies the body texts.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                If MainForm2.DetailTable.Rows(0).Item("Corpo1").ToString <> String.Empty Then
                    Dim Param9 As New ReportParameter("Corpo1", MainForm2.DetailTable.Rows(0).Item("Corpo1").ToString)
                    Me.ReportViewer1.LocalReport.SetParameters(Param9)
                End If

                If MainForm2.DetailTable.Rows(0).Item("Corpo24").ToString <> String.Empty Then
                    Dim ParamC1 As New ReportParameter("Corpo24", MainForm2.DetailTable.Rows(0).Item("Corpo24").ToString)
                    Me.ReportViewer1.LocalReport.SetParameters(ParamC1)
                End If
            End If


            Me.ReportViewer1.RefreshReport()

        Catch

            ' This bare Catch handles any exception, including a missing column name. The report
            ' is then left unrefreshed, and the error is shown and logged twice.
            Dim LineFromFile As String
            Windows.Forms.MessageBox.Show("Error Print ListPriceOne")
            LineFromFile = "Error Print ListPriceOne" & " - " & Me.Name
            ActivationState.WriteLogEntry(LineFromFile)
            ErrorLogger.Write(LineFromFile, True)

        End Try


    End Sub


End Class
