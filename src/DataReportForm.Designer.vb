<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataReportForm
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        'creo un nuovo contenitore (container) di componenti
        Me.components = New System.ComponentModel.Container
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataReportForm))

        Me.tabellaerroriBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dbpDataSet = New ReportDataSet
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer

        'inizializza i component per il binding e il dataset
        CType(Me.tabellaerroriBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbpDataSet, System.ComponentModel.ISupportInitialize).BeginInit()

        Me.SuspendLayout()
        'tabellaerroriBindingSource
        Me.tabellaerroriBindingSource.DataMember = "tabella_errori"
        Me.tabellaerroriBindingSource.DataSource = Me.dbpDataSet
        'dbpDataSet
        Me.dbpDataSet.DataSetName = "dbpDataSet"
        Me.dbpDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        'ReportViewer1
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill

        'ReportDataSource1
        ReportDataSource1.Name = "dbpDataSet"
        ReportDataSource1.Value = Me.tabellaerroriBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "Prezziario.Rapanalisi.rdlc"

        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(734, 873)
        Me.ReportViewer1.TabIndex = 0
        'DataReportForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 873)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DataReportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa errori"
        CType(Me.tabellaerroriBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbpDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents tabellaerroriBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dbpDataSet As ReportDataSet
End Class
