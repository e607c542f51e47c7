''' <summary>
''' Copies the article grid of MainForm2 into a new DataTable when the form loads, reshapes each row
''' for printing, and binds the table to a local RDLC report in the ReportViewer. Rows whose first
''' cell is zero become numbered document rows. Non-zero rows that point to an existing file become
''' image rows tied to the last document row seen. Header values from EntryEditForm and MainForm2
''' are passed as report parameters before the report is refreshed, and any exception is shown to
''' the user and logged.
''' </summary>
Public NotInheritable Class ReportForm13

    Public Sub New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Public Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'Aggiorno il report di stampa
            Dim Dt As New DataTable
            ' create an empty table
            For lp As Integer = 0 To MainForm2.dgvArticoli.Columns.Count - 1
                ' Columns take the grid column names, so later name lookups match one to one; all
                ' start as untyped String columns.
                Dt.Columns.Add(MainForm2.dgvArticoli.Columns(lp).Name)
            Next
            ' numcol numbers document rows from 1 for num_doc; Mat keeps the last document name
            ' and lpp the running number, both reused by image rows.
            Dim numcol As Integer = 1
            Dim Mat As String = String.Empty
            Dim lpp As Integer = 0
            'aggiunto campo totale per documenti interni per dargli massima altezza rispetto all'ampiezza della colonna articolo e pre-orientamento 2010
            Dt.Columns.Add("Totale")
            Dt.Columns("Totale").DataType = System.Type.GetType("System.Double")
            Dt.Columns("Totale").DefaultValue = 0
            Dt.Columns.Add("Totale_")
            Dt.Columns("Totale_").DataType = System.Type.GetType("System.String")
            Dt.Columns("Totale_").DefaultValue = 0
            Dt.Columns.Add("Num")
            Dt.Columns("Num").DataType = System.Type.GetType("System.Int32")
            ' The default is fixed at 1, the value of numcol at this point, so rows added by
            ' position below get num_doc 1.
            Dt.Columns.Add("num_doc").DefaultValue = numcol
            For Each dr As Object In MainForm2.dgvArticoli.Rows
                Dim row As DataRow = Dt.NewRow()
                For collp As Integer = 0 To MainForm2.dgvArticoli.Columns.Count - 1
                    row(MainForm2.dgvArticoli.Columns(collp).Name) = dr.Cells(MainForm2.dgvArticoli.Columns(collp).Name).Value
                Next
                row("num_doc") = numcol
                ' Val returns 0 for "0" or for text not starting with a digit, and 0 equals False,
                ' so such a first cell marks a document row.
                If Val(dr.Cells(0).Value) = False Then
                    Mat = dr.Cells("Documento").Value
                    lpp = lpp + 1
                    row("Num") = lpp
                    ' Non-numeric text is cut at the first € and the part before it converted; an
                    ' empty Totale_ leaves Totale at 0.
                    If IsNumeric(row("Totale_")) = True Then
                        row("Totale") = Math.Round(CDbl(row("Totale_")), 2)
                    ElseIf row("Totale_") IsNot Nothing And row("Totale_") <> String.Empty Then
                        row("Totale") = CDbl(Split(CStr(row("Totale_")), "€")(0))
                    End If
                    ' Pre falls back to 100 whenever the grid value is not numeric.
                    If IsNumeric(row("Pre")) Then
                        row("Pre") = row("Pre")
                    Else
                        row("Pre") = 100
                    End If
                    ' Only text containing a double space is rewritten: every double space is
                    ' removed and the ends trimmed.
                    If row("Totale_").ToString.Contains("  ") And row("Totale_") <> "€" Then
                        row("Totale_") = Trim(Replace(CStr(row("Totale_")), "  ", String.Empty))
                    Else
                        row("Totale_") = row("Totale_")
                    End If
                    Dt.Rows.Add(row)
                End If
                ' This turns the same unattached DataRow into an image row: it takes the last
                ' document name and number, drops its code, and carries the file as an absolute
                ' URI in Totale_.
                If Val(dr.Cells(0).Value) <> 0 AndAlso dr.Cells("percorso").Value <> String.Empty AndAlso System.IO.File.Exists(dr.Cells("percorso").Value) = True Then
                    row("Documento") = Mat
                    row("Num") = lpp
                    row("Codice") = String.Empty
                    row("Totale_") = New Uri(CStr(dr.Cells("percorso").Value)).AbsoluteUri
                    Dt.Rows.Add(row)
                End If
                If Val(dr.Cells(0).Value) = False Then
                    ' Values are placed by position: Codice and Des fill the table's first two
                    ' columns, and the others take their defaults.
                    Dt.Rows.Add(dr.Cells("Codice").Value, dr.Cells("Des").Value)
                End If
                If Val(dr.Cells(0).Value) = False Then
                    ' numcol advances after each document row, so an image row shares num_doc with
                    ' the next document: a document gets 1, the image after it 2, and the next
                    ' document 2.
                    numcol = numcol + 1
                Else
                    numcol = numcol
                End If
                ' Rows.Add throws on a row that is already attached, so the Detached check keeps a
                ' row from being added twice.
                If Val(dr.Cells(0).Value) = False AndAlso row.RowState = DataRowState.Detached Then
                    Dt.Rows.Add(row)
                End If
            Next
            Dim rptDataSource As New Microsoft.Reporting.WinForms.ReportDataSource("PrezziarioDataSet", Dt)
            Me.ReportViewer.LocalReport.DataSources.Clear()
            Me.ReportViewer.LocalReport.ReportPath = "Reportel.rdlc"
            Me.ReportViewer.LocalReport.DataSources.Add(rptDataSource)
            ' External images must be enabled so the file URIs in Img1 and in image rows can
            ' render.
            ReportViewer.LocalReport.EnableExternalImages = True

            ' Each parameter below is set only when its source is non-empty; otherwise the report
            ' keeps its own value.
            If MainForm2.RecordLocation <> String.Empty Then
                Dim imLgurl As String = New Uri(MainForm2.RecordLocation).AbsoluteUri
                Dim Imgeparameter As New Microsoft.Reporting.WinForms.ReportParameter("Img1", imLgurl)
                ReportViewer.LocalReport.SetParameters(Imgeparameter)
            End If

            If EntryEditForm._fullTitle <> String.Empty Then
                Dim Linkeparameter As New Microsoft.Reporting.WinForms.ReportParameter("Link", EntryEditForm._fullTitle)
                ReportViewer.LocalReport.SetParameters(Linkeparameter)
            End If
            If EntryEditForm.SummaryTextBox.Text <> String.Empty Then
                Dim parameter9 As New Microsoft.Reporting.WinForms.ReportParameter("Ditta", EntryEditForm.SummaryTextBox.Text)
                ReportViewer.LocalReport.SetParameters(parameter9)
            End If

            If EntryEditForm.NotesTextBox.Text <> String.Empty Then
                Dim NoteInternaparameter As New Microsoft.Reporting.WinForms.ReportParameter("NoteInterna", EntryEditForm._notesText)
                ReportViewer.LocalReport.SetParameters(NoteInternaparameter)
            End If
            ' Only the first DetailTable row is read; an empty table sets neither Inizio nor
            ' Descrizione.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                If MainForm2.DetailTable.Rows(0)("Inizio").ToString <> String.Empty Then
                    Dim Vocep1 As New Microsoft.Reporting.WinForms.ReportParameter("Inizio", MainForm2.DetailTable.Rows(0)("Inizio").ToString)
                    ReportViewer.LocalReport.SetParameters(Vocep1)
                End If
                If MainForm2.DetailTable.Rows(0)("Descrizione").ToString <> String.Empty Then
                    Dim Vocep2 As New Microsoft.Reporting.WinForms.ReportParameter("Descrizione", MainForm2.DetailTable.Rows(0)("Descrizione").ToString)
                    ReportViewer.LocalReport.SetParameters(Vocep2)
                End If
            End If
            ' Intestazione is always set, from the selected date converted to text with CStr.
            Dim parameter7 As New Microsoft.Reporting.WinForms.ReportParameter("Intestazione", CStr(EntryEditForm._selectedDate))
            ReportViewer.LocalReport.SetParameters(parameter7)
            ' Refresh runs last so the report renders with the data source and all parameters in
            ' place.
            ReportViewer.RefreshReport()
            Exit Sub
        Catch ex As Exception
            ' Any failure skips the remaining setup; the message, Blicca1 and the form name go to
            ' both logs.
            MessageBox.Show(ex.Message)
            Dim descrizioneErrore As String = ex.Message & Blicca1 & Me.Name
            ActivationState.WriteLogEntry(descrizioneErrore)
            ErrorLogger.WriteLogMessage(descrizioneErrore, True)
            Exit Sub
        End Try
    End Sub
End Class
