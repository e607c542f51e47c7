<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm4))
        Me.ReportViewer = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.SuspendLayout()
        '
        'ReportViewer
        '
        Me.ReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer.LocalReport.ReportEmbeddedResource = "Prezziario.analisiVariantiRichiesteInterventi.rdlc"
        Me.ReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer.Name = "ReportViewer1"
        Me.ReportViewer.Size = New System.Drawing.Size(734, 873)
        Me.ReportViewer.TabIndex = 0
        '
        'ReportForm4
        '
        Me.ClientSize = New System.Drawing.Size(734, 873)
        Me.Controls.Add(Me.ReportViewer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "analisiVariantiRichiesteInterventi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analisi Varianti Richiesta Interventi di Manutenzione"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PrintReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ReportBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Options As ReportDataSet
    Friend WithEvents ReportViewer As Microsoft.Reporting.WinForms.ReportViewer
End Class
