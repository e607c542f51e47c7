Partial Public NotInheritable Class ConfigurationForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents _inputBox As System.Windows.Forms.TextBox
    Friend WithEvents _optionsButton As System.Windows.Forms.Button

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("mat/edili")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigurationForm))
        Me.TreeViewSpecie = New System.Windows.Forms.TreeView()
        Me._inputBox = New System.Windows.Forms.TextBox()
        Me._optionsButton = New System.Windows.Forms.Button()
        Me.DNo = New System.Windows.Forms.Button()
        Me.linguaaggio = New System.Windows.Forms.Label()
        Me.lingua = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTipEUR = New System.Windows.Forms.ToolTip(Me._components)
        Me.n130 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeViewSpecie
        '
        Me.TreeViewSpecie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeViewSpecie.ItemHeight = 22
        Me.TreeViewSpecie.Location = New System.Drawing.Point(19, 91)
        Me.TreeViewSpecie.Name = "TreeViewSpecie"
        TreeNode3.Name = "Nodo0"
        TreeNode3.Text = "mat/edili"
        Me.TreeViewSpecie.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        Me.TreeViewSpecie.Size = New System.Drawing.Size(507, 333)
        Me.TreeViewSpecie.TabIndex = 1
        '
        '_inputBox
        '
        Me._inputBox.AcceptsReturn = True
        Me._inputBox.Location = New System.Drawing.Point(107, 35)
        Me._inputBox.Name = "NomeTextBox"
        Me._inputBox.Size = New System.Drawing.Size(136, 20)
        Me._inputBox.TabIndex = 2
        Me.ToolTipEUR.SetToolTip(Me._inputBox, "scrivere in italiano l'artcolo con il prefisso alla descrizione breve")
        '
        '_optionsButton
        '
        Me._optionsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optionsButton.Location = New System.Drawing.Point(19, 62)
        Me._optionsButton.Name = "Di"
        Me._optionsButton.Size = New System.Drawing.Size(20, 23)
        Me._optionsButton.TabIndex = 5
        Me._optionsButton.Text = "+"
        Me._optionsButton.UseVisualStyleBackColor = True
        '
        'DNo
        '
        Me.DNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNo.Location = New System.Drawing.Point(142, 62)
        Me.DNo.Name = "DNo"
        Me.DNo.Size = New System.Drawing.Size(20, 23)
        Me.DNo.TabIndex = 6
        Me.DNo.Text = "-"
        Me.DNo.UseVisualStyleBackColor = True
        '
        'linguaaggio
        '
        Me.linguaaggio.AutoSize = True
        Me.linguaaggio.Location = New System.Drawing.Point(57, 67)
        Me.linguaaggio.Name = "linguaaggio"
        Me.linguaaggio.Size = New System.Drawing.Size(73, 13)
        Me.linguaaggio.TabIndex = 7
        Me.linguaaggio.Text = "Descrizione4"
        '
        'lingua
        '
        Me.lingua.AutoSize = True
        Me.lingua.Location = New System.Drawing.Point(162, 67)
        Me.lingua.Name = "lingua"
        Me.lingua.Size = New System.Drawing.Size(69, 13)
        Me.lingua.TabIndex = 8
        Me.lingua.Text = "Lavorazione"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(501, 37)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "not modified last import"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(661, 34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "SAVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(130, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(283, 21)
        Me.ComboBox1.TabIndex = 11
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(739, 34)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "HELP"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(294, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "CODE"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(432, 35)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(58, 21)
        Me.ComboBox2.TabIndex = 16
        Me.ToolTipEUR.SetToolTip(Me.ComboBox2, "unita' di misura")
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Location = New System.Drawing.Point(289, 39)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 13)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Create Default Subs/Cat"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Sub Category"
        '
        'ToolTipEUR
        '
        Me.ToolTipEUR.ToolTipTitle = "press enter to"
        '
        'n130
        '
        Me.n130.Location = New System.Drawing.Point(89, 55)
        Me.n130.Name = "n130"
        Me.n130.Size = New System.Drawing.Size(282, 20)
        Me.n130.TabIndex = 20
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(89, 96)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(282, 20)
        Me.Button4.TabIndex = 21
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(15, 137)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(58, 20)
        Me.Button5.TabIndex = 22
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(89, 137)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(354, 119)
        Me.TextBox2.TabIndex = 23
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(89, 277)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(50, 20)
        Me.TextBox3.TabIndex = 24
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(259, 277)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(103, 20)
        Me.Button6.TabIndex = 25
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(167, 277)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(64, 20)
        Me.Button7.TabIndex = 26
        '
        'Button8
        '
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(89, 320)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(83, 23)
        Me.Button8.TabIndex = 27
        Me.Button8.Text = "Mirror (W8)"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(193, 360)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(83, 23)
        Me.TextBox1.TabIndex = 28
        Me.TextBox1.Text = "Revision"
        Me.TextBox1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(193, 401)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(83, 23)
        Me.TextBox4.TabIndex = 29
        Me.TextBox4.Text = "Duplicate"
        Me.TextBox4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 20)
        Me.Label5.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 20)
        Me.Label6.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Item Analisi Custom"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Marchio"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Articolo"
        '
        'Button9
        '
        Me.Button9.AutoSize = True
        Me.Button9.Location = New System.Drawing.Point(14, 120)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(32, 13)
        Me.Button9.TabIndex = 35
        Me.Button9.Text = "Url:"
        '
        'Button10
        '
        Me.Button10.AutoSize = True
        Me.Button10.Location = New System.Drawing.Point(89, 120)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(62, 13)
        Me.Button10.TabIndex = 36
        Me.Button10.Text = "CSI/MF3k"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(89, 79)
        Me.Label10.Name = StringDecoder.Decode(-413534496)
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "CSI/MF3k"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(89, 38)
        Me.Label11.Name = StringDecoder.Decode(-413566687)
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "CSI/MF3k"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(89, 260)
        Me.Label12.Name = StringDecoder.Decode(-413566503)
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = StringDecoder.Decode(-413574871)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(167, 259)
        Me.Label13.Name = StringDecoder.Decode(-413534701)
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = StringDecoder.Decode(-413594161)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(259, 260)
        Me.Label14.Name = StringDecoder.Decode(-413534719)
        Me.Label14.Size = New System.Drawing.Size(39, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = StringDecoder.Decode(-413594266)
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(89, 360)
        Me.Button12.Name = StringDecoder.Decode(-413534671)
        Me.Button12.Size = New System.Drawing.Size(83, 23)
        Me.Button12.TabIndex = 42
        Me.Button12.Text = StringDecoder.Decode(-413534685)
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Enabled = False
        Me.Button13.Location = New System.Drawing.Point(90, 401)
        Me.Button13.Name = StringDecoder.Decode(-413534640)
        Me.Button13.Size = New System.Drawing.Size(83, 23)
        Me.Button13.TabIndex = 43
        Me.Button13.Text = "HELP"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBox16)
        Me.Panel1.Controls.Add(Me.Button13)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.n130)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Location = New System.Drawing.Point(583, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(534, 498)
        Me.Panel1.TabIndex = 44
        '
        'TextBox16
        '
        Me.TextBox16.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox16.Location = New System.Drawing.Point(0, 0)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(532, 20)
        Me.TextBox16.TabIndex = 44
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(821, 34)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(62, 23)
        Me.Button11.TabIndex = 46
        Me.Button11.Text = "custom"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'ConfigurationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 601)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lingua)
        Me.Controls.Add(Me.linguaaggio)
        Me.Controls.Add(Me.DNo)
        Me.Controls.Add(Me._optionsButton)
        Me.Controls.Add(Me._inputBox)
        Me.Controls.Add(Me.TreeViewSpecie)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NuovoProdotto"
        Me.Text = "Nuovo Prodotto (run some tests)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
