<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm16
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm16))
        Me.GetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GetDataSet = New ReportDataSet()
        Me.GetReportViewer = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.GetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GetBindingSource
        '
        Me.GetBindingSource.DataMember = "Prezziario"
        Me.GetBindingSource.DataSource = Me.GetDataSet
        '
        'GetDataSet
        '
        Me.GetDataSet.DataSetName = "PrezziarioDataSet"
        Me.GetDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GetReportViewer
        '
        Me.GetReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetReportViewer.LocalReport.ReportEmbeddedResource = "Prezziario.Prezziario.rdlc"
        Me.GetReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.GetReportViewer.Name = "ReportViewer1"
        Me.GetReportViewer.Size = New System.Drawing.Size(734, 911)
        Me.GetReportViewer.TabIndex = 0
        '
        'ReportForm16
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 911)
        Me.Controls.Add(Me.GetReportViewer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VisualizzaStampaPrezziario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Prezziario"
        CType(Me.GetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GetReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents GetBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GetDataSet As ReportDataSet
End Class
