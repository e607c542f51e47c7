<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryForm))
        Me.EntryGrid = New System.Windows.Forms.DataGridView()
        Me.ColumnId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSequence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRowKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnParentKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRevision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDateOpened = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnVolume = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMargin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnBin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnOrigin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNetAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.CountBox = New System.Windows.Forms.TextBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectAllCheck = New System.Windows.Forms.CheckBox()
        CType(Me.EntryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EntryGrid
        '
        Me.EntryGrid.AllowUserToAddRows = False
        Me.EntryGrid.AllowUserToDeleteRows = False
        Me.EntryGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EntryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.EntryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnId, Me.ColumnKey, Me.ColumnSelect, Me.ColumnStatus, Me.ColumnSequence, Me.ColumnRowKey, Me.ColumnParentKey, Me.ColumnRevision, Me.ColumnTitle, Me.ColumnDateOpened, Me.ColumnNote, Me.ColumnDescription, Me.ColumnComment, Me.ColumnUnitPrice, Me.ColumnQuantity, Me.ColumnTotal, Me.ColumnTax, Me.ColumnDiscount, Me.ColumnRemark, Me.ColumnAmount, Me.ColumnWeight, Me.ColumnVolume, Me.ColumnCost, Me.ColumnMargin, Me.ColumnCategory, Me.ColumnLot, Me.ColumnSerial, Me.ColumnLocation, Me.ColumnBin, Me.ColumnOrigin, Me.ColumnNetAmount, Me.ColumnBalance})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.EntryGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.EntryGrid.Location = New System.Drawing.Point(12, 100)
        Me.EntryGrid.Name = StringDecoder.Decode(-413657139)
        Me.EntryGrid.RowHeadersVisible = False
        Me.EntryGrid.Size = New System.Drawing.Size(909, 300)
        Me.EntryGrid.TabIndex = 1
        '
        'ColumnId
        '
        Me.ColumnId.HeaderText = StringDecoder.Decode(-413657093)
        Me.ColumnId.Name = StringDecoder.Decode(-413583929)
        Me.ColumnId.Visible = False
        '
        'ColumnKey
        '
        Me.ColumnKey.HeaderText = StringDecoder.Decode(-413583926)
        Me.ColumnKey.Name = StringDecoder.Decode(-413583926)
        Me.ColumnKey.Visible = False
        '
        'ColumnSelect
        '
        Me.ColumnSelect.HeaderText = String.Empty
        Me.ColumnSelect.Name = StringDecoder.Decode(-413539883)
        Me.ColumnSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnSelect.Width = 20
        '
        'ColumnStatus
        '
        Me.ColumnStatus.HeaderText = StringDecoder.Decode(-413594229)
        Me.ColumnStatus.Name = StringDecoder.Decode(-413594229)
        Me.ColumnStatus.Visible = False
        '
        'ColumnSequence
        '
        Me.ColumnSequence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnSequence.HeaderText = StringDecoder.Decode(-413565861)
        Me.ColumnSequence.Name = StringDecoder.Decode(-413594184)
        Me.ColumnSequence.Width = 53
        '
        'ColumnRowKey
        '
        Me.ColumnRowKey.HeaderText = StringDecoder.Decode(-413594200)
        Me.ColumnRowKey.Name = StringDecoder.Decode(-413594200)
        Me.ColumnRowKey.Visible = False
        '
        'ColumnParentKey
        '
        Me.ColumnParentKey.HeaderText = StringDecoder.Decode(-413594151)
        Me.ColumnParentKey.Name = StringDecoder.Decode(-413594151)
        Me.ColumnParentKey.Visible = False
        '
        'ColumnRevision
        '
        Me.ColumnRevision.HeaderText = StringDecoder.Decode(-413579106)
        Me.ColumnRevision.Name = StringDecoder.Decode(-413594161)
        Me.ColumnRevision.Visible = False
        '
        'ColumnTitle
        '
        Me.ColumnTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnTitle.HeaderText = StringDecoder.Decode(-413594119)
        Me.ColumnTitle.Name = StringDecoder.Decode(-413594119)
        Me.ColumnTitle.Width = 82
        '
        'ColumnDateOpened
        '
        Me.ColumnDateOpened.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnDateOpened.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnDateOpened.HeaderText = StringDecoder.Decode(-413574680)
        Me.ColumnDateOpened.Name = StringDecoder.Decode(-413574906)
        Me.ColumnDateOpened.Visible = False
        '
        'ColumnNote
        '
        Me.ColumnNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnNote.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColumnNote.HeaderText = StringDecoder.Decode(-413574851)
        Me.ColumnNote.Name = StringDecoder.Decode(-413594132)
        Me.ColumnNote.Visible = False
        '
        'ColumnDescription
        '
        Me.ColumnDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnDescription.HeaderText = StringDecoder.Decode(-413593750)
        Me.ColumnDescription.Name = StringDecoder.Decode(-413593750)
        Me.ColumnDescription.ToolTipText = StringDecoder.Decode(-413593750)
        '
        'ColumnComment
        '
        Me.ColumnComment.HeaderText = StringDecoder.Decode(-413574871)
        Me.ColumnComment.Name = StringDecoder.Decode(-413594357)
        Me.ColumnComment.ToolTipText = StringDecoder.Decode(-413574367)
        Me.ColumnComment.Visible = False
        '
        'ColumnUnitPrice
        '
        Me.ColumnUnitPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle5.NullValue = StringDecoder.Decode(-413571326)
        Me.ColumnUnitPrice.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnUnitPrice.HeaderText = StringDecoder.Decode(-413575930)
        Me.ColumnUnitPrice.Name = StringDecoder.Decode(-413594318)
        Me.ColumnUnitPrice.Visible = False
        '
        'ColumnQuantity
        '
        Me.ColumnQuantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle6.NullValue = Nothing
        Me.ColumnQuantity.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColumnQuantity.HeaderText = StringDecoder.Decode(-413594333)
        Me.ColumnQuantity.Name = StringDecoder.Decode(-413594333)
        Me.ColumnQuantity.Visible = False
        '
        'ColumnTotal
        '
        Me.ColumnTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle7.NullValue = Nothing
        Me.ColumnTotal.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColumnTotal.HeaderText = StringDecoder.Decode(-413594285)
        Me.ColumnTotal.Name = StringDecoder.Decode(-413594285)
        Me.ColumnTotal.Visible = False
        '
        'ColumnTax
        '
        Me.ColumnTax.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle8.NullValue = Nothing
        Me.ColumnTax.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColumnTax.HeaderText = StringDecoder.Decode(-413594301)
        Me.ColumnTax.Name = StringDecoder.Decode(-413594301)
        Me.ColumnTax.Visible = False
        '
        'ColumnDiscount
        '
        Me.ColumnDiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle9.NullValue = StringDecoder.Decode(-413565367)
        Me.ColumnDiscount.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColumnDiscount.HeaderText = StringDecoder.Decode(-413594255)
        Me.ColumnDiscount.Name = StringDecoder.Decode(-413594255)
        Me.ColumnDiscount.Width = 87
        '
        'ColumnRemark
        '
        Me.ColumnRemark.HeaderText = StringDecoder.Decode(-413594266)
        Me.ColumnRemark.Name = StringDecoder.Decode(-413594266)
        Me.ColumnRemark.ToolTipText = StringDecoder.Decode(-413566488)
        Me.ColumnRemark.Visible = False
        '
        'ColumnAmount
        '
        Me.ColumnAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle10.NullValue = Nothing
        Me.ColumnAmount.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColumnAmount.HeaderText = StringDecoder.Decode(-413594475)
        Me.ColumnAmount.Name = StringDecoder.Decode(-413594475)
        Me.ColumnAmount.Width = 80
        '
        'ColumnWeight
        '
        Me.ColumnWeight.HeaderText = StringDecoder.Decode(-413594469)
        Me.ColumnWeight.Name = StringDecoder.Decode(-413594469)
        Me.ColumnWeight.Visible = False
        '
        'ColumnVolume
        '
        Me.ColumnVolume.HeaderText = StringDecoder.Decode(-413594443)
        Me.ColumnVolume.Name = StringDecoder.Decode(-413594443)
        Me.ColumnVolume.Visible = False
        '
        'ColumnCost
        '
        Me.ColumnCost.HeaderText = StringDecoder.Decode(-413594464)
        Me.ColumnCost.Name = StringDecoder.Decode(-413594464)
        Me.ColumnCost.Visible = False
        '
        'ColumnMargin
        '
        Me.ColumnMargin.HeaderText = StringDecoder.Decode(-413594413)
        Me.ColumnMargin.Name = StringDecoder.Decode(-413594413)
        Me.ColumnMargin.Visible = False
        '
        'ColumnCategory
        '
        Me.ColumnCategory.HeaderText = StringDecoder.Decode(-413594418)
        Me.ColumnCategory.Name = StringDecoder.Decode(-413594418)
        Me.ColumnCategory.Visible = False
        '
        'ColumnLot
        '
        Me.ColumnLot.HeaderText = StringDecoder.Decode(-413594396)
        Me.ColumnLot.Name = StringDecoder.Decode(-413594396)
        Me.ColumnLot.Visible = False
        '
        'ColumnSerial
        '
        Me.ColumnSerial.HeaderText = StringDecoder.Decode(-413594601)
        Me.ColumnSerial.Name = StringDecoder.Decode(-413594601)
        Me.ColumnSerial.Visible = False
        '
        'ColumnLocation
        '
        Me.ColumnLocation.HeaderText = StringDecoder.Decode(-413565344)
        Me.ColumnLocation.Name = StringDecoder.Decode(-413594615)
        Me.ColumnLocation.Visible = False
        '
        'ColumnBin
        '
        Me.ColumnBin.HeaderText = StringDecoder.Decode(-413594588)
        Me.ColumnBin.Name = StringDecoder.Decode(-413594588)
        Me.ColumnBin.Visible = False
        '
        'ColumnOrigin
        '
        Me.ColumnOrigin.HeaderText = StringDecoder.Decode(-413594553)
        Me.ColumnOrigin.Name = StringDecoder.Decode(-413594553)
        Me.ColumnOrigin.Visible = False
        '
        'ColumnNetAmount
        '
        Me.ColumnNetAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle11.NullValue = Nothing
        Me.ColumnNetAmount.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColumnNetAmount.HeaderText = StringDecoder.Decode(-413657106)
        Me.ColumnNetAmount.Name = StringDecoder.Decode(-413657331)
        Me.ColumnNetAmount.Width = 191
        '
        'ColumnBalance
        '
        Me.ColumnBalance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle12.NullValue = Nothing
        Me.ColumnBalance.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColumnBalance.HeaderText = StringDecoder.Decode(-413657307)
        Me.ColumnBalance.Name = StringDecoder.Decode(-413657261)
        Me.ColumnBalance.Width = 131
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(846, 414)
        Me.SaveButton.Name = StringDecoder.Decode(-413657266)
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 15
        Me.SaveButton.Text = StringDecoder.Decode(-413567555)
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(9, 13)
        Me.TitleLabel.Name = StringDecoder.Decode(-413584846)
        Me.TitleLabel.Size = New System.Drawing.Size(56, 17)
        Me.TitleLabel.TabIndex = 16
        Me.TitleLabel.Text = StringDecoder.Decode(-413538728)
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.Location = New System.Drawing.Point(155, 13)
        Me.DateLabel.Name = StringDecoder.Decode(-413577978)
        Me.DateLabel.Size = New System.Drawing.Size(118, 17)
        Me.DateLabel.TabIndex = 17
        Me.DateLabel.Text = StringDecoder.Decode(-413538737)
        '
        'CountBox
        '
        Me.CountBox.Enabled = False
        Me.CountBox.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountBox.Location = New System.Drawing.Point(12, 33)
        Me.CountBox.Name = StringDecoder.Decode(-413574300)
        Me.CountBox.Size = New System.Drawing.Size(100, 23)
        Me.CountBox.TabIndex = 18
        '
        'DatePicker
        '
        Me.DatePicker.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatePicker.Location = New System.Drawing.Point(158, 33)
        Me.DatePicker.Name = StringDecoder.Decode(-413657247)
        Me.DatePicker.Size = New System.Drawing.Size(268, 23)
        Me.DatePicker.TabIndex = 19
        '
        'SelectAllCheck
        '
        Me.SelectAllCheck.AutoSize = True
        Me.SelectAllCheck.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllCheck.Location = New System.Drawing.Point(12, 68)
        Me.SelectAllCheck.Name = StringDecoder.Decode(-413657441)
        Me.SelectAllCheck.Size = New System.Drawing.Size(245, 21)
        Me.SelectAllCheck.TabIndex = 20
        Me.SelectAllCheck.Text = StringDecoder.Decode(-413657424)
        Me.SelectAllCheck.UseVisualStyleBackColor = True
        '
        'EntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 564)
        Me.Controls.Add(Me.SelectAllCheck)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.CountBox)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.EntryGrid)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-413578270)), System.Drawing.Icon)
        Me.Name = StringDecoder.Decode(-413657377)
        Me.Text = StringDecoder.Decode(-413657399)
        CType(Me.EntryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EntryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents CountBox As System.Windows.Forms.TextBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SelectAllCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSequence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRowKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnParentKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRevision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDateOpened As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRemark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnVolume As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMargin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSerial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnBin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnOrigin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNetAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnBalance As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
