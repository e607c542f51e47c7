' Builds a print preview of one numbered row of GridEditorForm.ArchiveTable through the local
' report Report.rdlc. On load it hides the helper forms, binds the table as the report's dataset
' and reads the row number from ProgrForm. It then passes that row's fields, a running quantity
' subtotal, an optional image URI and any non-empty ProspettoForm texts as report parameters
' before rendering. A missing row number closes the form and brings ProgrForm back; any other
' failure is shown and logged.
Imports Microsoft.Reporting.WinForms

Public NotInheritable Class ReportForm7

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub ReportForm7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'mostra i controlli comuni
            ProspettoForm.Show()
            ' Shown and then hidden, so the form is loaded while staying out of sight; its text
            ' boxes are read further down.
            ProspettoForm.Visible = False
            ProspettoForm.Activate()
            ProgrForm.Visible = False

            'add data source
            Dim datasource1 As New ReportDataSource("ds1", GridEditorForm.ArchiveTable)
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.ReportPath = "Report.rdlc"
            ReportViewer1.LocalReport.DataSources.Add(datasource1)
            ' Needed for the report to load the file URI passed below in imagePath.
            ReportViewer1.LocalReport.EnableExternalImages = True

            ' Without a row number no row can be picked, so ProgrForm is shown again and this form
            ' closes.
            If ProgrForm.prg_labelTextBox.Text = String.Empty Then

                MsgBox("il numero di pagine è assente", MsgBoxStyle.OkOnly, "messaggio Prezziario")

                ProgrForm.Visible = True

                Me.Close()

                Exit Sub
            End If

            Dim prg_int As Integer

            ' The number after the first dot in the text before the first dash: "3.12-A" gives
            ' "3.12", then "12", so prg_int = 12; text without a dot throws and lands in the
            ' Catch.
            prg_int = CInt(ProgrForm.prg_labelTextBox.Text.Split(CChar("-"))(0).Split(CChar("."))(1))

            For Each oRow As Object In GridEditorForm.ArchiveTable.Rows

                ' Every matching row sets the same five parameters, so with duplicates the last
                ' match wins; with no match they stay unset.
                If oRow("x_prg") = prg_int Then

                    Dim para1 As ReportParameter = New ReportParameter("sr_N", CInt(oRow("x_prg")))
                    ReportViewer1.LocalReport.SetParameters(para1)
                    Dim para2 As ReportParameter = New ReportParameter("sr_des", CDate(oRow("x_data_ins")))
                    ReportViewer1.LocalReport.SetParameters(para2)
                    Dim para3 As ReportParameter = New ReportParameter("sr_lun", CDbl(oRow("x_prg_lun")))
                    ReportViewer1.LocalReport.SetParameters(para3)
                    Dim para4 As ReportParameter = New ReportParameter("x_prg_lar", CDbl(oRow("x_prg_lar")))
                    ReportViewer1.LocalReport.SetParameters(para4)
                    Dim para5 As ReportParameter = New ReportParameter("sr_qta", CDbl(oRow("x_prg_qta")))
                    ReportViewer1.LocalReport.SetParameters(para5)

                End If

            Next

            'passo sub tot
            Dim sottototale As Double = 0

            ' Sums x_prg_qta over rows numbered up to and including prg_int: rows 1, 2, 3 with
            ' quantities 2, 5, 4 and prg_int = 2 give 7.
            For Each oRow As Object In GridEditorForm.ArchiveTable.Rows

                If oRow("x_prg") <= prg_int Then
                    sottototale += oRow("x_prg_qta")
                End If

            Next

            Dim para As ReportParameter
            ' CStr formats with the current culture, so a fractional subtotal such as 7.5 may
            ' reach the report as "7,5".
            para = New ReportParameter("sr_sub", CStr(sottototale))

            ReportViewer1.LocalReport.SetParameters(para)

            'add picture
            If MainForm2.RecordLocation <> String.Empty Then

                Dim uri As New System.Uri(MainForm2.RecordLocation)
                Dim uripath As String = uri.AbsoluteUri

                Dim paraImage As ReportParameter = New ReportParameter("imagePath", uripath)
                ReportViewer1.LocalReport.SetParameters(paraImage)

            End If

            'add descr1
            If ProspettoForm.ProspDescrUnoTextBox.Text <> String.Empty Then

                ' Each text parameter is set only when its box has text, so empty ones keep
                ' whatever default the report defines.
                Dim paraImage As ReportParameter = New ReportParameter("RV_Prsp_descr1", ProspettoForm.ProspDescrUnoTextBox.Text)
                ReportViewer1.LocalReport.SetParameters(paraImage)
            End If

            'add descr2
            If ProspettoForm.ProspDescrDueTextBox.Text <> String.Empty Then

                Dim paraImage As ReportParameter = New ReportParameter("RV_Prsp_descr2", ProspettoForm.ProspDescrDueTextBox.Text)
                ReportViewer1.LocalReport.SetParameters(paraImage)
            End If

            'add descr3
            If ProspettoForm.ProspDescrTreTextBox.Text <> String.Empty Then

                Dim paraImage As ReportParameter = New ReportParameter("RV_Prsp_descr3", ProspettoForm.ProspDescrTreTextBox.Text)
                ReportViewer1.LocalReport.SetParameters(paraImage)
            End If

            'add annotazione
            If ProspettoForm.AnnotazioneTextBox.Text <> String.Empty Then

                Dim paraImage As ReportParameter = New ReportParameter("RV_Prsp_annotaz", ProspettoForm.AnnotazioneTextBox.Text)
                ReportViewer1.LocalReport.SetParameters(paraImage)
            End If

            ReportViewer1.RefreshReport()

        Catch ex As Exception

            MessageBox.Show("errore in preview report")

            Dim oServicesDD = "errore in preview report" & vbCrLf & Me.Name
            ActivationState.WriteLogEntry(oServicesDD)
            ErrorLogger.Wf_ScriviLog(oServicesDD, True)

        End Try

    End Sub

End Class
