<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm11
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
        Me.components = New System.ComponentModel.Container
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm11))
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet = New ReportDataSet
        Me.Viewer = New Microsoft.Reporting.WinForms.ReportViewer
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataMember = "Ica_DatiComputo_CategorieMerc"
        Me.BindingSource.DataSource = Me.DataSet
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "DSReport"
        Me.DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Viewer
        '
        Me.Viewer.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DSReport"
        ReportDataSource1.Value = Me.BindingSource
        Me.Viewer.LocalReport.DataSources.Add(ReportDataSource1)
        Me.Viewer.LocalReport.ReportEmbeddedResource = "Prezziario.ICA.rdlc"
        Me.Viewer.Location = New System.Drawing.Point(0, 0)
        Me.Viewer.Name = "beh"
        Me.Viewer.Size = New System.Drawing.Size(734, 873)
        Me.Viewer.TabIndex = 0
        '
        'ReportForm11
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 873)
        Me.Controls.Add(Me.Viewer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "bw"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ICA"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Viewer As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSet As ReportDataSet
End Class
