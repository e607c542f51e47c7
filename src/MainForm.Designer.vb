<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.SourceDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TargetDialog = New System.Windows.Forms.OpenFileDialog()
        Me.AddBox = New System.Windows.Forms.TextBox()
        Me.OrBox = New System.Windows.Forms.TextBox()
        Me.AddCaption = New System.Windows.Forms.Label()
        Me.IsLabel = New System.Windows.Forms.Label()
        Me.OnBox = New System.Windows.Forms.TextBox()
        Me.OnLabel = New System.Windows.Forms.Label()
        Me.InputLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.IsBox = New System.Windows.Forms.TextBox()
        Me.IsCaption = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.InputTable = New System.Windows.Forms.TableLayoutPanel()
        Me.DeiLabel = New System.Windows.Forms.Label()
        Me.DefTextBox = New System.Windows.Forms.TextBox()
        Me.DemCaption = New System.Windows.Forms.Label()
        Me.DejCaption = New System.Windows.Forms.Label()
        Me.AndBox = New System.Windows.Forms.TextBox()
        Me.AndCaption = New System.Windows.Forms.Label()
        Me.DdzBox = New System.Windows.Forms.TextBox()
        Me.DdzCaption = New System.Windows.Forms.Label()
        Me.DeaCaption = New System.Windows.Forms.Label()
        Me.DeaBox = New System.Windows.Forms.TextBox()
        Me.DebBox = New System.Windows.Forms.TextBox()
        Me.DebCaption = New System.Windows.Forms.Label()
        Me.DelCaption = New System.Windows.Forms.Label()
        Me.DecBox = New System.Windows.Forms.TextBox()
        Me.DedBox = New System.Windows.Forms.TextBox()
        Me.DefBox = New System.Windows.Forms.TextBox()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputTable = New System.Windows.Forms.TableLayoutPanel()
        Me.DeeCaption = New System.Windows.Forms.Label()
        Me.DekLabel = New System.Windows.Forms.Label()
        Me.DegBox = New System.Windows.Forms.TextBox()
        Me.DegCaption = New System.Windows.Forms.Label()
        Me.DehBox = New System.Windows.Forms.TextBox()
        Me.DehCaption = New System.Windows.Forms.Label()
        Me.DeiCaption = New System.Windows.Forms.Label()
        Me.DeiBox = New System.Windows.Forms.TextBox()
        Me.DejBox = New System.Windows.Forms.TextBox()
        Me.DekBox = New System.Windows.Forms.Label()
        Me.DekTextBox = New System.Windows.Forms.TextBox()
        Me.DefCaption = New System.Windows.Forms.Label()
        Me.DemBox = New System.Windows.Forms.TextBox()
        Me.DemInputBox = New System.Windows.Forms.TextBox()
        Me.YesOption = New System.Windows.Forms.RadioButton()
        Me.NoOption = New System.Windows.Forms.RadioButton()
        Me.CheckedCaption = New System.Windows.Forms.Label()
        Me.StatusCaption = New System.Windows.Forms.Label()
        Me.StatusBox = New System.Windows.Forms.TextBox()
        Me.InputLayout.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InputGroup.SuspendLayout()
        Me.InputTable.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.OutputTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'SourceDialog
        '
        Me.SourceDialog.FileName = "OpenFileDialog1"
        '
        'TargetDialog
        '
        Me.TargetDialog.FileName = "OpenFileDialog2"
        '
        'AddBox
        '
        Me.AddBox.Location = New System.Drawing.Point(132, 81)
        Me.AddBox.Multiline = True
        Me.AddBox.Name = "Azienda"
        Me.AddBox.Size = New System.Drawing.Size(282, 20)
        Me.AddBox.TabIndex = 6
        '
        'OrBox
        '
        Me.OrBox.Location = New System.Drawing.Point(132, 55)
        Me.OrBox.Multiline = True
        Me.OrBox.Name = "IndrizzoAzienda"
        Me.OrBox.Size = New System.Drawing.Size(282, 20)
        Me.OrBox.TabIndex = 5
        '
        'AddCaption
        '
        Me.AddCaption.AutoSize = True
        Me.AddCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddCaption.Location = New System.Drawing.Point(3, 52)
        Me.AddCaption.Name = "lbIndirizzoAzienda"
        Me.AddCaption.Size = New System.Drawing.Size(66, 13)
        Me.AddCaption.TabIndex = 13
        Me.AddCaption.Text = "ITIndirizzo"
        '
        'IsLabel
        '
        Me.IsLabel.AutoSize = True
        Me.IsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsLabel.Location = New System.Drawing.Point(3, 0)
        Me.IsLabel.Name = "lbAzienda"
        Me.IsLabel.Size = New System.Drawing.Size(100, 13)
        Me.IsLabel.TabIndex = 11
        Me.IsLabel.Text = "ITRagioneSociale"
        '
        'OnBox
        '
        Me.OnBox.Location = New System.Drawing.Point(132, 29)
        Me.OnBox.Name = "Provincia"
        Me.OnBox.Size = New System.Drawing.Size(282, 20)
        Me.OnBox.TabIndex = 3
        '
        'OnLabel
        '
        Me.OnLabel.AutoSize = True
        Me.OnLabel.Location = New System.Drawing.Point(3, 26)
        Me.OnLabel.Name = "ITProvincia"
        Me.OnLabel.Size = New System.Drawing.Size(76, 13)
        Me.OnLabel.TabIndex = 7
        Me.OnLabel.Text = "ITProvincia"
        '
        'InputLayout
        '
        Me.InputLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputLayout.ColumnCount = 2
        Me.InputLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.05882!))
        Me.InputLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.94118!))
        Me.InputLayout.Controls.Add(Me.IsBox, 1, 0)
        Me.InputLayout.Controls.Add(Me.OnLabel, 0, 2)
        Me.InputLayout.Controls.Add(Me.OnBox, 1, 2)
        Me.InputLayout.Controls.Add(Me.IsLabel, 0, 0)
        Me.InputLayout.Controls.Add(Me.AddCaption, 0, 4)
        Me.InputLayout.Controls.Add(Me.IsCaption, 0, 5)
        Me.InputLayout.Controls.Add(Me.OrBox, 1, 4)
        Me.InputLayout.Controls.Add(Me.AddBox, 1, 5)
        Me.InputLayout.Location = New System.Drawing.Point(12, 152)
        Me.InputLayout.Name = "TableLayoutPanel1"
        Me.InputLayout.RowCount = 6
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InputLayout.Size = New System.Drawing.Size(417, 106)
        Me.InputLayout.TabIndex = 0
        '
        'IsBox
        '
        Me.IsBox.Location = New System.Drawing.Point(132, 3)
        Me.IsBox.Name = "CAP"
        Me.IsBox.Size = New System.Drawing.Size(282, 20)
        Me.IsBox.TabIndex = 1
        '
        'IsCaption
        '
        Me.IsCaption.AutoSize = True
        Me.IsCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsCaption.Location = New System.Drawing.Point(3, 78)
        Me.IsCaption.Name = "ITCAP"
        Me.IsCaption.Size = New System.Drawing.Size(104, 13)
        Me.IsCaption.TabIndex = 14
        Me.IsCaption.Text = "ITCAP/ITCittà/ITStato"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(625, 509)
        Me.CloseButton.Name = "btnChiudi"
        Me.CloseButton.Size = New System.Drawing.Size(109, 23)
        Me.CloseButton.TabIndex = 17
        Me.CloseButton.Text = "ITClose"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(753, 509)
        Me.SaveButton.Name = "btnSalva"
        Me.SaveButton.Size = New System.Drawing.Size(109, 23)
        Me.SaveButton.TabIndex = 16
        Me.SaveButton.Text = "ITSave"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'LogoPicture
        '
        Me.LogoPicture.Image = CType(resources.GetObject("PctLogo.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(300, 12)
        Me.LogoPicture.Name = "PctLogo"
        Me.LogoPicture.Size = New System.Drawing.Size(301, 90)
        Me.LogoPicture.TabIndex = 21
        Me.LogoPicture.TabStop = False
        '
        'InputGroup
        '
        Me.InputGroup.Controls.Add(Me.InputTable)
        Me.InputGroup.Location = New System.Drawing.Point(12, 264)
        Me.InputGroup.Name = "DatiAzienda"
        Me.InputGroup.Size = New System.Drawing.Size(425, 238)
        Me.InputGroup.TabIndex = 15
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "ITDatiAzienda"
        '
        'InputTable
        '
        Me.InputTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputTable.ColumnCount = 2
        Me.InputTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.00957!))
        Me.InputTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.99043!))
        Me.InputTable.Controls.Add(Me.DeiLabel, 0, 9)
        Me.InputTable.Controls.Add(Me.DefTextBox, 1, 9)
        Me.InputTable.Controls.Add(Me.DemCaption, 0, 8)
        Me.InputTable.Controls.Add(Me.DejCaption, 0, 6)
        Me.InputTable.Controls.Add(Me.AndBox, 1, 0)
        Me.InputTable.Controls.Add(Me.AndCaption, 0, 2)
        Me.InputTable.Controls.Add(Me.DdzBox, 1, 2)
        Me.InputTable.Controls.Add(Me.DdzCaption, 0, 0)
        Me.InputTable.Controls.Add(Me.DeaCaption, 0, 4)
        Me.InputTable.Controls.Add(Me.DeaBox, 1, 4)
        Me.InputTable.Controls.Add(Me.DebBox, 1, 5)
        Me.InputTable.Controls.Add(Me.DebCaption, 0, 5)
        Me.InputTable.Controls.Add(Me.DelCaption, 0, 7)
        Me.InputTable.Controls.Add(Me.DecBox, 1, 6)
        Me.InputTable.Controls.Add(Me.DedBox, 1, 7)
        Me.InputTable.Controls.Add(Me.DefBox, 1, 8)
        Me.InputTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTable.Location = New System.Drawing.Point(6, 19)
        Me.InputTable.Name = "TableLayoutPanel2"
        Me.InputTable.RowCount = 10
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InputTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InputTable.Size = New System.Drawing.Size(413, 213)
        Me.InputTable.TabIndex = 1
        '
        'DeiLabel
        '
        Me.DeiLabel.AutoSize = True
        Me.DeiLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeiLabel.Location = New System.Drawing.Point(3, 182)
        Me.DeiLabel.Name = "ITFax"
        Me.DeiLabel.Size = New System.Drawing.Size(30, 13)
        Me.DeiLabel.TabIndex = 22
        Me.DeiLabel.Text = "ITFax"
        '
        'DefTextBox
        '
        Me.DefTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefTextBox.Location = New System.Drawing.Point(93, 185)
        Me.DefTextBox.Multiline = True
        Me.DefTextBox.Name = "Fax"
        Me.DefTextBox.Size = New System.Drawing.Size(317, 20)
        Me.DefTextBox.TabIndex = 23
        '
        'DemCaption
        '
        Me.DemCaption.AutoSize = True
        Me.DemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DemCaption.Location = New System.Drawing.Point(3, 156)
        Me.DemCaption.Name = "ITTelefono"
        Me.DemCaption.Size = New System.Drawing.Size(37, 13)
        Me.DemCaption.TabIndex = 18
        Me.DemCaption.Text = "ITTel."
        '
        'DejCaption
        '
        Me.DejCaption.AutoSize = True
        Me.DejCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DejCaption.Location = New System.Drawing.Point(3, 104)
        Me.DejCaption.Name = "ITSito"
        Me.DejCaption.Size = New System.Drawing.Size(57, 13)
        Me.DejCaption.TabIndex = 15
        Me.DejCaption.Text = "ITSito"
        '
        'AndBox
        '
        Me.AndBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndBox.Location = New System.Drawing.Point(93, 3)
        Me.AndBox.Name = "TextBox8"
        Me.AndBox.Size = New System.Drawing.Size(317, 20)
        Me.AndBox.TabIndex = 1
        '
        'AndCaption
        '
        Me.AndCaption.AutoSize = True
        Me.AndCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndCaption.Location = New System.Drawing.Point(3, 26)
        Me.AndCaption.Name = "ITCodiceIva"
        Me.AndCaption.Size = New System.Drawing.Size(31, 13)
        Me.AndCaption.TabIndex = 7
        Me.AndCaption.Text = "ITPartitaIVA"
        '
        'DdzBox
        '
        Me.DdzBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DdzBox.Location = New System.Drawing.Point(93, 29)
        Me.DdzBox.Name = "TextBox5"
        Me.DdzBox.Size = New System.Drawing.Size(317, 20)
        Me.DdzBox.TabIndex = 3
        '
        'DdzCaption
        '
        Me.DdzCaption.AutoSize = True
        Me.DdzCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DdzCaption.Location = New System.Drawing.Point(3, 0)
        Me.DdzCaption.Name = "Label9"
        Me.DdzCaption.Size = New System.Drawing.Size(54, 13)
        Me.DdzCaption.TabIndex = 11
        Me.DdzCaption.Text = "ITBancaId"
        '
        'DeaCaption
        '
        Me.DeaCaption.AutoSize = True
        Me.DeaCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeaCaption.Location = New System.Drawing.Point(3, 52)
        Me.DeaCaption.Name = "Bic"
        Me.DeaCaption.Size = New System.Drawing.Size(33, 13)
        Me.DeaCaption.TabIndex = 13
        Me.DeaCaption.Text = "ITBIC"
        '
        'DeaBox
        '
        Me.DeaBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeaBox.Location = New System.Drawing.Point(93, 55)
        Me.DeaBox.Multiline = True
        Me.DeaBox.Name = "DeaBox"
        Me.DeaBox.Size = New System.Drawing.Size(317, 20)
        Me.DeaBox.TabIndex = 5
        '
        'DebBox
        '
        Me.DebBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DebBox.Location = New System.Drawing.Point(93, 81)
        Me.DebBox.Name = "DebBox"
        Me.DebBox.Size = New System.Drawing.Size(317, 20)
        Me.DebBox.TabIndex = 6
        '
        'DebCaption
        '
        Me.DebCaption.AutoSize = True
        Me.DebCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DebCaption.Location = New System.Drawing.Point(3, 78)
        Me.DebCaption.Name = "DebCaption"
        Me.DebCaption.Size = New System.Drawing.Size(60, 13)
        Me.DebCaption.TabIndex = 14
        Me.DebCaption.Text = "ITAgenzia"
        '
        'DelCaption
        '
        Me.DelCaption.AutoSize = True
        Me.DelCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelCaption.Location = New System.Drawing.Point(3, 130)
        Me.DelCaption.Name = "DelCaption"
        Me.DelCaption.Size = New System.Drawing.Size(24, 13)
        Me.DelCaption.TabIndex = 17
        Me.DelCaption.Text = "Bic"
        '
        'DecBox
        '
        Me.DecBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecBox.Location = New System.Drawing.Point(93, 107)
        Me.DecBox.Multiline = True
        Me.DecBox.Name = "DecBox"
        Me.DecBox.Size = New System.Drawing.Size(317, 20)
        Me.DecBox.TabIndex = 19
        '
        'DedBox
        '
        Me.DedBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DedBox.Location = New System.Drawing.Point(93, 133)
        Me.DedBox.Multiline = True
        Me.DedBox.Name = "DedBox"
        Me.DedBox.Size = New System.Drawing.Size(317, 20)
        Me.DedBox.TabIndex = 20
        '
        'DefBox
        '
        Me.DefBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefBox.Location = New System.Drawing.Point(93, 159)
        Me.DefBox.Multiline = True
        Me.DefBox.Name = "DefBox"
        Me.DefBox.Size = New System.Drawing.Size(317, 20)
        Me.DefBox.TabIndex = 21
        '
        'OutputGroup
        '
        Me.OutputGroup.Controls.Add(Me.OutputTable)
        Me.OutputGroup.Location = New System.Drawing.Point(443, 264)
        Me.OutputGroup.Name = "GroupBox1"
        Me.OutputGroup.Size = New System.Drawing.Size(425, 207)
        Me.OutputGroup.TabIndex = 16
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "ITBancaAssociata"
        '
        'OutputTable
        '
        Me.OutputTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutputTable.ColumnCount = 2
        Me.OutputTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.00957!))
        Me.OutputTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.99043!))
        Me.OutputTable.Controls.Add(Me.DeeCaption, 0, 8)
        Me.OutputTable.Controls.Add(Me.DekLabel, 0, 6)
        Me.OutputTable.Controls.Add(Me.DegBox, 1, 0)
        Me.OutputTable.Controls.Add(Me.DegCaption, 0, 2)
        Me.OutputTable.Controls.Add(Me.DehBox, 1, 2)
        Me.OutputTable.Controls.Add(Me.DehCaption, 0, 0)
        Me.OutputTable.Controls.Add(Me.DeiCaption, 0, 4)
        Me.OutputTable.Controls.Add(Me.DeiBox, 1, 4)
        Me.OutputTable.Controls.Add(Me.DejBox, 1, 5)
        Me.OutputTable.Controls.Add(Me.DekBox, 0, 5)
        Me.OutputTable.Controls.Add(Me.DekTextBox, 1, 6)
        Me.OutputTable.Controls.Add(Me.DefCaption, 0, 7)
        Me.OutputTable.Controls.Add(Me.DemBox, 1, 7)
        Me.OutputTable.Controls.Add(Me.DemInputBox, 1, 8)
        Me.OutputTable.Location = New System.Drawing.Point(6, 19)
        Me.OutputTable.Name = "TableLayoutPanel3"
        Me.OutputTable.RowCount = 9
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.OutputTable.Size = New System.Drawing.Size(413, 182)
        Me.OutputTable.TabIndex = 1
        '
        'DeeCaption
        '
        Me.DeeCaption.AutoSize = True
        Me.DeeCaption.Location = New System.Drawing.Point(3, 156)
        Me.DeeCaption.Name = "ITIban4"
        Me.DeeCaption.Size = New System.Drawing.Size(32, 13)
        Me.DeeCaption.TabIndex = 21
        Me.DeeCaption.Text = "ITTel."
        '
        'DekLabel
        '
        Me.DekLabel.AutoSize = True
        Me.DekLabel.Location = New System.Drawing.Point(3, 104)
        Me.DekLabel.Name = "ITIban3"
        Me.DekLabel.Size = New System.Drawing.Size(49, 13)
        Me.DekLabel.TabIndex = 16
        Me.DekLabel.Text = "ITSito"
        '
        'DegBox
        '
        Me.DegBox.Location = New System.Drawing.Point(93, 3)
        Me.DegBox.Name = "Iban5"
        Me.DegBox.Size = New System.Drawing.Size(317, 20)
        Me.DegBox.TabIndex = 1
        '
        'DegCaption
        '
        Me.DegCaption.AutoSize = True
        Me.DegCaption.Location = New System.Drawing.Point(3, 26)
        Me.DegCaption.Name = "ITBanca2"
        Me.DegCaption.Size = New System.Drawing.Size(28, 13)
        Me.DegCaption.TabIndex = 7
        Me.DegCaption.Text = "ITPartitaIVA"
        '
        'DehBox
        '
        Me.DehBox.Location = New System.Drawing.Point(93, 29)
        Me.DehBox.Name = "Iban4"
        Me.DehBox.Size = New System.Drawing.Size(317, 20)
        Me.DehBox.TabIndex = 3
        '
        'DehCaption
        '
        Me.DehCaption.AutoSize = True
        Me.DehCaption.Location = New System.Drawing.Point(3, 0)
        Me.DehCaption.Name = "ITBanca1"
        Me.DehCaption.Size = New System.Drawing.Size(45, 13)
        Me.DehCaption.TabIndex = 11
        Me.DehCaption.Text = "ITBancaId"
        '
        'DeiCaption
        '
        Me.DeiCaption.AutoSize = True
        Me.DeiCaption.Location = New System.Drawing.Point(3, 52)
        Me.DeiCaption.Name = "DeiCaption"
        Me.DeiCaption.Size = New System.Drawing.Size(28, 13)
        Me.DeiCaption.TabIndex = 13
        Me.DeiCaption.Text = "ITBIC"
        '
        'DeiBox
        '
        Me.DeiBox.Location = New System.Drawing.Point(93, 55)
        Me.DeiBox.Multiline = True
        Me.DeiBox.Name = "Banca2"
        Me.DeiBox.Size = New System.Drawing.Size(317, 20)
        Me.DeiBox.TabIndex = 5
        '
        'DejBox
        '
        Me.DejBox.Location = New System.Drawing.Point(93, 81)
        Me.DejBox.Multiline = True
        Me.DejBox.Name = "Banca1"
        Me.DejBox.Size = New System.Drawing.Size(317, 20)
        Me.DejBox.TabIndex = 6
        '
        'DekBox
        '
        Me.DekBox.AutoSize = True
        Me.DekBox.Location = New System.Drawing.Point(3, 78)
        Me.DekBox.Name = "Iban2"
        Me.DekBox.Size = New System.Drawing.Size(51, 13)
        Me.DekBox.TabIndex = 15
        Me.DekBox.Text = "ITAgenzia"
        '
        'DekTextBox
        '
        Me.DekTextBox.Location = New System.Drawing.Point(93, 107)
        Me.DekTextBox.Multiline = True
        Me.DekTextBox.Name = "Iban3"
        Me.DekTextBox.Size = New System.Drawing.Size(317, 20)
        Me.DekTextBox.TabIndex = 17
        '
        'DefCaption
        '
        Me.DefCaption.AutoSize = True
        Me.DefCaption.Location = New System.Drawing.Point(3, 130)
        Me.DefCaption.Name = "Iban1"
        Me.DefCaption.Size = New System.Drawing.Size(24, 13)
        Me.DefCaption.TabIndex = 18
        Me.DefCaption.Text = "Bic"
        '
        'DemBox
        '
        Me.DemBox.Location = New System.Drawing.Point(93, 133)
        Me.DemBox.Multiline = True
        Me.DemBox.Name = "ITIban2"
        Me.DemBox.Size = New System.Drawing.Size(317, 20)
        Me.DemBox.TabIndex = 19
        '
        'DemInputBox
        '
        Me.DemInputBox.Location = New System.Drawing.Point(93, 159)
        Me.DemInputBox.Multiline = True
        Me.DemInputBox.Name = "ITIban1"
        Me.DemInputBox.Size = New System.Drawing.Size(317, 20)
        Me.DemInputBox.TabIndex = 20
        '
        'YesOption
        '
        Me.YesOption.AutoSize = True
        Me.YesOption.Checked = True
        Me.YesOption.Location = New System.Drawing.Point(461, 175)
        Me.YesOption.Name = "RadioButton2"
        Me.YesOption.Size = New System.Drawing.Size(85, 17)
        Me.YesOption.TabIndex = 22
        Me.YesOption.TabStop = True
        Me.YesOption.Text = "ITDatiAzienda"
        Me.YesOption.UseVisualStyleBackColor = True
        '
        'NoOption
        '
        Me.NoOption.AutoSize = True
        Me.NoOption.Location = New System.Drawing.Point(461, 201)
        Me.NoOption.Name = "RadioButton1"
        Me.NoOption.Size = New System.Drawing.Size(99, 17)
        Me.NoOption.TabIndex = 23
        Me.NoOption.Text = "ITBancaAssociata"
        Me.NoOption.UseVisualStyleBackColor = True
        '
        'CheckedCaption
        '
        Me.CheckedCaption.AutoSize = True
        Me.CheckedCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedCaption.Location = New System.Drawing.Point(455, 152)
        Me.CheckedCaption.Name = "Label1"
        Me.CheckedCaption.Size = New System.Drawing.Size(172, 13)
        Me.CheckedCaption.TabIndex = 24
        Me.CheckedCaption.Text = "ITChkDefaultPerStampe"
        '
        'StatusCaption
        '
        Me.StatusCaption.AutoSize = True
        Me.StatusCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusCaption.Location = New System.Drawing.Point(12, 514)
        Me.StatusCaption.Name = "Label2"
        Me.StatusCaption.Size = New System.Drawing.Size(216, 13)
        Me.StatusCaption.TabIndex = 25
        Me.StatusCaption.Text = "ITDirConfermaPreferenzeGrafiche"
        '
        'StatusBox
        '
        Me.StatusBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StatusBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StatusBox.Location = New System.Drawing.Point(18, 121)
        Me.StatusBox.Name = "ITDirezione"
        Me.StatusBox.ReadOnly = True
        Me.StatusBox.Size = New System.Drawing.Size(408, 13)
        Me.StatusBox.TabIndex = 26
        Me.StatusBox.Text = "ITDirezione"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 555)
        Me.Controls.Add(Me.StatusBox)
        Me.Controls.Add(Me.StatusCaption)
        Me.Controls.Add(Me.CheckedCaption)
        Me.Controls.Add(Me.NoOption)
        Me.Controls.Add(Me.YesOption)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.LogoPicture)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.InputLayout)
        Me.Controls.Add(Me.InputGroup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Aziende"
        Me.Text = "CFG_ITDatiAzienda"
        Me.InputLayout.ResumeLayout(False)
        Me.InputLayout.PerformLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InputGroup.ResumeLayout(False)
        Me.InputTable.ResumeLayout(False)
        Me.InputTable.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputTable.ResumeLayout(False)
        Me.OutputTable.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SourceDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TargetDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AddBox As System.Windows.Forms.TextBox
    Friend WithEvents OrBox As System.Windows.Forms.TextBox
    Friend WithEvents AddCaption As System.Windows.Forms.Label
    Friend WithEvents IsLabel As System.Windows.Forms.Label
    Friend WithEvents OnBox As System.Windows.Forms.TextBox
    Friend WithEvents OnLabel As System.Windows.Forms.Label
    Friend WithEvents InputLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents IsBox As System.Windows.Forms.TextBox
    Friend WithEvents IsCaption As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InputTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AndBox As System.Windows.Forms.TextBox
    Friend WithEvents AndCaption As System.Windows.Forms.Label
    Friend WithEvents DdzBox As System.Windows.Forms.TextBox
    Friend WithEvents DdzCaption As System.Windows.Forms.Label
    Friend WithEvents DeaCaption As System.Windows.Forms.Label
    Friend WithEvents DeaBox As System.Windows.Forms.TextBox
    Friend WithEvents DebBox As System.Windows.Forms.TextBox
    Friend WithEvents DebCaption As System.Windows.Forms.Label
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DegBox As System.Windows.Forms.TextBox
    Friend WithEvents DegCaption As System.Windows.Forms.Label
    Friend WithEvents DehBox As System.Windows.Forms.TextBox
    Friend WithEvents DehCaption As System.Windows.Forms.Label
    Friend WithEvents DeiCaption As System.Windows.Forms.Label
    Friend WithEvents DeiBox As System.Windows.Forms.TextBox
    Friend WithEvents DejBox As System.Windows.Forms.TextBox
    Friend WithEvents DejCaption As System.Windows.Forms.Label
    Friend WithEvents DekLabel As System.Windows.Forms.Label
    Friend WithEvents DekBox As System.Windows.Forms.Label
    Friend WithEvents DekTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DemCaption As System.Windows.Forms.Label
    Friend WithEvents DelCaption As System.Windows.Forms.Label
    Friend WithEvents DecBox As System.Windows.Forms.TextBox
    Friend WithEvents DedBox As System.Windows.Forms.TextBox
    Friend WithEvents DefBox As System.Windows.Forms.TextBox
    Friend WithEvents DeeCaption As System.Windows.Forms.Label
    Friend WithEvents DefCaption As System.Windows.Forms.Label
    Friend WithEvents DemBox As System.Windows.Forms.TextBox
    Friend WithEvents DemInputBox As System.Windows.Forms.TextBox
    Friend WithEvents YesOption As System.Windows.Forms.RadioButton
    Friend WithEvents NoOption As System.Windows.Forms.RadioButton
    Friend WithEvents CheckedCaption As System.Windows.Forms.Label
    Friend WithEvents DeiLabel As System.Windows.Forms.Label
    Friend WithEvents DefTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusCaption As System.Windows.Forms.Label
    Friend WithEvents StatusBox As System.Windows.Forms.TextBox
End Class
