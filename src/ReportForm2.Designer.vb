<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm2))
        Me.ReportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportDataSet = New Global.ReportDataSet()
        Me.ReportViewerControl = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.ReportBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportBindingSource
        '
        Me.ReportBindingSource.DataMember = "DataTable1"
        Me.ReportBindingSource.DataSource = Me.ReportDataSet
        '
        'ReportDataSet
        '
        Me.ReportDataSet.DataSetName = "DataSet1"
        Me.ReportDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewerControl
        '
        Me.ReportViewerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewerControl.LocalReport.ReportEmbeddedResource = "Prezziario.Elenco_Prezzi.rdlc"
        Me.ReportViewerControl.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewerControl.Name = "ReportViewer1"
        Me.ReportViewerControl.Size = New System.Drawing.Size(734, 911)
        Me.ReportViewerControl.TabIndex = 0
        '
        'ReportForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 911)
        Me.Controls.Add(Me.ReportViewerControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReportForm2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco Prezzi"
        CType(Me.ReportBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewerControl As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ReportBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReportDataSet As Global.ReportDataSet
End Class
