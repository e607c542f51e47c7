<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Components IsNot Nothing Then
                Components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private Components As System.ComponentModel.IContainer

    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents bsLibrary As System.Windows.Forms.BindingSource
    Friend WithEvents DsUnitaMisureArticoliCostSegCat1 As ReportDataSet

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm))
        Me.bsLibrary = New System.Windows.Forms.BindingSource(Me.Components)
        Me.DsUnitaMisureArticoliCostSegCat1 = New ReportDataSet()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.bsLibrary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsUnitaMisureArticoliCostSegCat1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bsLibrary
        '
        Me.bsLibrary.DataMember = "DataTable1"
        Me.bsLibrary.DataSource = Me.DsUnitaMisureArticoliCostSegCat1
        '
        'DsUnitaMisureArticoliCostSegCat1
        '
        Me.DsUnitaMisureArticoliCostSegCat1.DataSetName = "DsUnitaMisureArticoliCostSegCat"
        Me.DsUnitaMisureArticoliCostSegCat1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DsUnitaMisureArticoliCostSegCat"
        ReportDataSource1.Value = Me.bsLibrary
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = ""
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(734, 881)
        Me.ReportViewer1.TabIndex = 0
        '
        'OfflineUnitaMisure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 881)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "OfflineUnitaMisure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unità di misura"
        CType(Me.bsLibrary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsUnitaMisureArticoliCostSegCat1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
