<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not components Is Nothing Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.ImageDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SecondImageDialog = New System.Windows.Forms.OpenFileDialog()
        Me.VersionTitleLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.BuildDateTitleLabel = New System.Windows.Forms.Label()
        Me.BuildDateLabel = New System.Windows.Forms.Label()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.CopyrightTitleLabel = New System.Windows.Forms.Label()
        Me.ContactLink = New System.Windows.Forms.LinkLabel()
        Me.LicenseTitleLabel = New System.Windows.Forms.Label()
        Me.LicenseLabel = New System.Windows.Forms.Label()
        Me.WebsiteTitleLabel = New System.Windows.Forms.Label()
        Me.WebsiteLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.DatabaseLabel = New System.Windows.Forms.Label()
        Me.SupportLabel = New System.Windows.Forms.Label()
        Me.SupportTitleLabel = New System.Windows.Forms.Label()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageDialog
        '
        Me.ImageDialog.FileName = "OpenFileDialog1"
        '
        'SecondImageDialog
        '
        Me.SecondImageDialog.FileName = "OpenFileDialog1"
        '
        'VersionTitleLabel
        '
        Me.VersionTitleLabel.AutoSize = True
        Me.VersionTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionTitleLabel.Location = New System.Drawing.Point(20, 178)
        Me.VersionTitleLabel.Name = "VersionTitleLabel"
        Me.VersionTitleLabel.Size = New System.Drawing.Size(78, 17)
        Me.VersionTitleLabel.TabIndex = 16
        Me.VersionTitleLabel.Text = "TABELLARIO"
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.VersionLabel.Location = New System.Drawing.Point(120, 178)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(139, 17)
        Me.VersionLabel.TabIndex = 17
        Me.VersionLabel.Text = "NON INSTALLATO"
        '
        'BuildDateTitleLabel
        '
        Me.BuildDateTitleLabel.AutoSize = True
        Me.BuildDateTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BuildDateTitleLabel.Location = New System.Drawing.Point(20, 205)
        Me.BuildDateTitleLabel.Name = "BuildDateTitleLabel"
        Me.BuildDateTitleLabel.Size = New System.Drawing.Size(54, 17)
        Me.BuildDateTitleLabel.TabIndex = 18
        Me.BuildDateTitleLabel.Text = "STAMPE"
        '
        'BuildDateLabel
        '
        Me.BuildDateLabel.AutoSize = True
        Me.BuildDateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BuildDateLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.BuildDateLabel.Location = New System.Drawing.Point(120, 205)
        Me.BuildDateLabel.Name = "BuildDateLabel"
        Me.BuildDateLabel.Size = New System.Drawing.Size(139, 17)
        Me.BuildDateLabel.TabIndex = 19
        Me.BuildDateLabel.Text = "NON INSTALLATO"
        '
        'LogoBox
        '
        Me.LogoBox.Image = CType(resources.GetObject("A0.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(23, 12)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(270, 80)
        Me.LogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoBox.TabIndex = 20
        Me.LogoBox.TabStop = False
        '
        'CopyrightTitleLabel
        '
        Me.CopyrightTitleLabel.AutoSize = True
        Me.CopyrightTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightTitleLabel.Location = New System.Drawing.Point(20, 364)
        Me.CopyrightTitleLabel.Name = "CopyrightTitleLabel"
        Me.CopyrightTitleLabel.Size = New System.Drawing.Size(190, 17)
        Me.CopyrightTitleLabel.TabIndex = 21
        Me.CopyrightTitleLabel.Text = "Apri la pagina web di Prezziario"
        '
        'ContactLink
        '
        Me.ContactLink.AutoSize = True
        Me.ContactLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactLink.Location = New System.Drawing.Point(20, 339)
        Me.ContactLink.Name = "ContactLink"
        Me.ContactLink.Size = New System.Drawing.Size(190, 17)
        Me.ContactLink.TabIndex = 22
        Me.ContactLink.TabStop = True
        Me.ContactLink.Text = "Apri la pagina web di Prezziario"
        '
        'LicenseTitleLabel
        '
        Me.LicenseTitleLabel.AutoSize = True
        Me.LicenseTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseTitleLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LicenseTitleLabel.Location = New System.Drawing.Point(120, 152)
        Me.LicenseTitleLabel.Name = "LicenseTitleLabel"
        Me.LicenseTitleLabel.Size = New System.Drawing.Size(139, 17)
        Me.LicenseTitleLabel.TabIndex = 24
        Me.LicenseTitleLabel.Text = "NON INSTALLATO"
        '
        'LicenseLabel
        '
        Me.LicenseLabel.AutoSize = True
        Me.LicenseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseLabel.Location = New System.Drawing.Point(20, 152)
        Me.LicenseLabel.Name = "LicenseLabel"
        Me.LicenseLabel.Size = New System.Drawing.Size(57, 17)
        Me.LicenseLabel.TabIndex = 23
        Me.LicenseLabel.Text = "XPRESS"
        '
        'WebsiteTitleLabel
        '
        Me.WebsiteTitleLabel.AutoSize = True
        Me.WebsiteTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteTitleLabel.Location = New System.Drawing.Point(20, 232)
        Me.WebsiteTitleLabel.Name = "WebsiteTitleLabel"
        Me.WebsiteTitleLabel.Size = New System.Drawing.Size(90, 17)
        Me.WebsiteTitleLabel.TabIndex = 25
        Me.WebsiteTitleLabel.Text = "SQLSERVER"
        '
        'WebsiteLabel
        '
        Me.WebsiteLabel.AutoSize = True
        Me.WebsiteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.WebsiteLabel.Location = New System.Drawing.Point(120, 232)
        Me.WebsiteLabel.Name = "WebsiteLabel"
        Me.WebsiteLabel.Size = New System.Drawing.Size(139, 17)
        Me.WebsiteLabel.TabIndex = 19
        Me.WebsiteLabel.Text = "NON INSTALLATO"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(123, 414)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 26
        Me.CloseButton.Text = "CONTINUA"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'DatabaseLabel
        '
        Me.DatabaseLabel.AutoSize = True
        Me.DatabaseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseLabel.Location = New System.Drawing.Point(20, 307)
        Me.DatabaseLabel.Name = "DatabaseLabel"
        Me.DatabaseLabel.Size = New System.Drawing.Size(129, 17)
        Me.DatabaseLabel.TabIndex = 27
        Me.DatabaseLabel.Text = "prezziario_2.mdb"
        '
        'SupportLabel
        '
        Me.SupportLabel.AutoSize = True
        Me.SupportLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.SupportLabel.Location = New System.Drawing.Point(120, 260)
        Me.SupportLabel.Name = "SupportLabel"
        Me.SupportLabel.Size = New System.Drawing.Size(139, 17)
        Me.SupportLabel.TabIndex = 19
        Me.SupportLabel.Text = "NON INSTALLATO"
        '
        'SupportTitleLabel
        '
        Me.SupportTitleLabel.AutoSize = True
        Me.SupportTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportTitleLabel.Location = New System.Drawing.Point(20, 260)
        Me.SupportTitleLabel.Name = "SupportTitleLabel"
        Me.SupportTitleLabel.Size = New System.Drawing.Size(50, 17)
        Me.SupportTitleLabel.TabIndex = 25
        Me.SupportTitleLabel.Text = "E-Mail"
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 449)
        Me.Controls.Add(Me.DatabaseLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SupportTitleLabel)
        Me.Controls.Add(Me.WebsiteTitleLabel)
        Me.Controls.Add(Me.LicenseTitleLabel)
        Me.Controls.Add(Me.LicenseLabel)
        Me.Controls.Add(Me.ContactLink)
        Me.Controls.Add(Me.CopyrightTitleLabel)
        Me.Controls.Add(Me.SupportLabel)
        Me.Controls.Add(Me.LogoBox)
        Me.Controls.Add(Me.WebsiteLabel)
        Me.Controls.Add(Me.BuildDateLabel)
        Me.Controls.Add(Me.BuildDateTitleLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.VersionTitleLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AboutForm"
        Me.Text = "XPRESS"
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SecondImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents VersionTitleLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents BuildDateTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BuildDateLabel As System.Windows.Forms.Label
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents CopyrightTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ContactLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LicenseTitleLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteTitleLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents DatabaseLabel As System.Windows.Forms.Label
    Friend WithEvents SupportLabel As System.Windows.Forms.Label
    Friend WithEvents SupportTitleLabel As System.Windows.Forms.Label
End Class
