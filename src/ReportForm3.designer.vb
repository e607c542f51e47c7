<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm3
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
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm3))
        Me.XsdAnteprimaVoceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GetReportData = New ReportDataSet()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.XsdAnteprimaVoceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetReportData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XsdAnteprimaVoceBindingSource
        '
        Me.XsdAnteprimaVoceBindingSource.DataMember = StringDecoder.Decode(-413594223)
        Me.XsdAnteprimaVoceBindingSource.DataSource = Me.GetReportData
        '
        'GetReportData
        '
        Me.GetReportData.DataSetName = StringDecoder.Decode(-413584586)
        Me.GetReportData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = StringDecoder.Decode(-413584586)
        ReportDataSource1.Value = Me.XsdAnteprimaVoceBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = StringDecoder.Decode(-413655527)
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = StringDecoder.Decode(-413660371)
        Me.ReportViewer1.Size = New System.Drawing.Size(1237, 873)
        Me.ReportViewer1.TabIndex = 0
        '
        'ReportForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1237, 873)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-413578270)), System.Drawing.Icon)
        Me.Name = StringDecoder.Decode(-413656475)
        Me.Text = StringDecoder.Decode(-413657710)
        CType(Me.XsdAnteprimaVoceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetReportData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents XsdAnteprimaVoceBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GetReportData As ReportDataSet
End Class
