<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SplashForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashForm))
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MessageLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.Color.Red
        Me.MessageLabel.Image = CType(resources.GetObject("MessageLabel.Image"), System.Drawing.Image)
        Me.MessageLabel.Location = New System.Drawing.Point(0, 0)
        Me.MessageLabel.Margin = New System.Windows.Forms.Padding(10, 50, 10, 0)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Padding = New System.Windows.Forms.Padding(20, 20, 20, 30)
        Me.MessageLabel.Size = New System.Drawing.Size(769, 288)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "MessageLabel"
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LogoBox
        '
        Me.LogoBox.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LogoBox.Image = CType(resources.GetObject("LogoBox.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(79, 246)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(88, 12)
        Me.LogoBox.TabIndex = 1
        Me.LogoBox.TabStop = False
        '
        'SplashForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 288)
        Me.ControlBox = False
        Me.Controls.Add(Me.LogoBox)
        Me.Controls.Add(Me.MessageLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox

End Class
