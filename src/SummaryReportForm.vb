Imports Microsoft.Reporting.WinForms

Public NotInheritable Class SummaryReportForm

    Public Sub New()

        ' La chiamata a InitializeComponent() è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
    End Sub

    Private Sub SummaryReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim completo As Double

            ' Showing and then hiding each default form instance makes it load, so its text boxes
            ' can be read below without leaving the form on screen.
            frmCmp.Show()
            frmCmp.Visible = False
            frmCmp.Activate()
            frmAnlCmp.Show()
            frmAnlCmp.Visible = False
            frmAnlCmp.Activate()

            'setto il datasource per il report
            Dim RigaAnalisiDataSource As New ReportDataSource("dbpDataSet", GridEditorForm.ArchiveTable)

            'svuoto il datasource e lo reimposto per il report
            Me.ReportViewer1.LocalReport.DataSources.Clear()

            'setto i path sia per i report che per le immagini
            Me.ReportViewer1.LocalReport.ReportPath = "..\report\rapanalisi.rdlc"

            ' The name "dbpDataSet" must match the dataset in the report definition, and the
            ' relative report path is resolved from the working directory.
            Me.ReportViewer1.LocalReport.DataSources.Add(RigaAnalisiDataSource)
            Me.ReportViewer1.LocalReport.EnableExternalImages = True

            'controllo se il nr di riga non e' vuoto
            If frmRigaAnalisi.txtRigaAnalisi.Text <> String.Empty Then
                ' CInt turns non-numeric text into an error that ends in the Catch, and it
                ' normalises the number, so " 007" is sent as "7".
                Dim NRRiga As New ReportParameter("NRRiga", CStr(CInt(frmRigaAnalisi.txtRigaAnalisi.Text)))
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'controllo se la codice analisi nsp non è null
            If frmRigaAnalisi.txtCodiceAnalisiNsp.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("AnalisiNsp", frmRigaAnalisi.txtCodiceAnalisiNsp.Text)
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'controllo se la quantita componente non e' vuota
            If frmRigaAnalisi.txtQuantita.Text <> String.Empty Then
                ' CDbl and CStr follow the current culture, so under Italian settings "1,50" is
                ' sent as "1,5".
                Dim NRRiga As New ReportParameter("QtaAnalisiNsp", CStr(CDbl(frmRigaAnalisi.txtQuantita.Text)))
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'controllo se il costo materiale non e' null
            If frmRigaAnalisi.txtMateriale.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("MaterialeAnalisiNsp", CStr(CDbl(frmRigaAnalisi.txtMateriale.Text)))
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'controllo se il costo manodopera e' null
            If frmRigaAnalisi.txtManodopera.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("ManodoperaAnalisiNsp", CStr(CDbl(frmRigaAnalisi.txtManodopera.Text)))
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            completo = 0
            'sommo il lordo delle righe fino alla riga corrente
            For Each eccomp As Object In GridEditorForm.ArchiveTable.Rows

                'aggiungo il lordo
                If frmRigaAnalisi.txtRigaAnalisi.Text <> String.Empty AndAlso eccomp("codice") <= frmRigaAnalisi.txtRigaAnalisi.Text Then
                    ' Running total: only rows whose codice is at or below the current row number
                    ' add their lordo. With codici 1, 2, 3, lordo 100, 50, 30 and row 2, the total
                    ' is 150.
                    completo = completo + eccomp("lordo")
                End If

            Next

            'lordo
            Dim Costo As New ReportParameter("Lordo", CStr(completo))
            ' Lordo is always set, and it is 0 when no row qualifies.
            Me.ReportViewer1.LocalReport.SetParameters(Costo)

            'controllo se la descrizione del lavoro non e' vuota
            If frmAnlCmp.txtDescrizioneLavoro.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("DescrizioneLavoro", frmAnlCmp.txtDescrizioneLavoro.Text)
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'controllo se l'unita di misura non e' vuota
            If frmAnlCmp.txtUnitaMisura.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("UnitaMisura", frmAnlCmp.txtUnitaMisura.Text)
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'controllo se la percentuale non e' null
            If frmAnlCmp.txtPercentuale.Text <> String.Empty Then
                Dim NRRiga As New ReportParameter("PercentualeSpese", frmAnlCmp.txtPercentuale.Text)
                Me.ReportViewer1.LocalReport.SetParameters(NRRiga)
            End If

            'rendering del report
            Me.ReportViewer1.RefreshReport()
        Catch
            'in caso di errore
            MessageBox.Show("Errore stampa Analisi!")

            Dim SingError As String
            ' The logged text adds Me.Name to the message shown, so the log tells which form
            ' failed.
            SingError = "Errore stampa Analisi!" & vbNewLine & "In modulo: " & Me.Name

            'registro l'errore
            ActivationState.WriteLogEntry(SingError)
            'scrivi errore
            ErrorLogger.errore_chiusuraSW(SingError, True)
        End Try
    End Sub
End Class
