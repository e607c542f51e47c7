' EntryEditForm as the print panel's options dialog (My.Forms.OptionsForm, AltOptionsForm,
' GetForms().GetOptionsForm(), GetIstance.GestioneOpere): the names under which MainMenuForm and
' the report screens reach its controls, and the controls they touch that the designer lacks.
Partial Public NotInheritable Class EntryEditForm

    ' MainMenuForm's names for the designer's controls. The panel fills ColumnCombo with
    ' "prefix" & N and the reports parse "x.N" from YearComboBox; it fills the From/To date combos
    ' and ReportForm3/ReportForm14 read the date range from ChildComboBox/ParentComboBox, which the
    ' designer hides as the panel does. PeriodPanel is the group that holds those three combos: the
    ' panel shows it only for the views that read them.

    Friend ReadOnly Property ColumnCombo As ComboBox
        Get
            Return YearComboBox
        End Get
    End Property

    Friend ReadOnly Property FromDateCombo As ComboBox
        Get
            Return ChildComboBox
        End Get
    End Property

    Friend ReadOnly Property ToDateCombo As ComboBox
        Get
            Return ParentComboBox
        End Get
    End Property

    Friend ReadOnly Property PeriodPanel As GroupBox
        Get
            Return ExtraGroupBox
        End Get
    End Property

    ' The panels, list and boxes the callers touch that the designer has none of. Their content is
    ' not known, so the panels are empty: the panel's handlers only show and hide them.
    Friend HeaderPanel As New Panel
    Friend FilterPanel As New Panel
    Friend ExtraPanel As New Panel
    Friend ToolPanel1 As New Panel
    Friend ToolPanel2 As New Panel
    Friend ToolPanel3 As New Panel
    Friend ToolPanel4 As New Panel
    Friend OptionPanel1 As New Panel
    Friend OptionPanel2 As New Panel
    Friend GroupPanel As New Panel
    Friend DetailPanel1 As New Panel
    Friend DetailPanel2 As New Panel
    Friend DetailPanel3 As New Panel
    Friend ListLabel As New Label
    Friend ItemsList As New ListBox

    ' The boxes ReportForm6 reads through GetForms().GetOptionsForm().
    Private ReadOnly _bandOpTextBox As New TextBox
    Private ReadOnly _bandGaraTextBox As New TextBox
    Private ReadOnly _riuGrpTextBox As New TextBox
    Private ReadOnly _riuSepTextBox As New TextBox
    Private ReadOnly _riuPercQuoTextBox As New TextBox
    Private ReadOnly _riuQu1TextBox As New TextBox
    Private ReadOnly _pathStimeTextBox As New TextBox
    Private ReadOnly _euroTextBox As New TextBox
    Private ReadOnly _noteAuditTextBox As New TextBox

    ''' <summary>
    ''' Lays out the controls above below the designer's groups (called from New): the list on the
    ''' left, ReportForm6's boxes on the right, Next at the bottom.
    ''' </summary>
    Private Sub AddPrintOptions()
        Me.SuspendLayout()
        ' Placed below the designer's last group, whose position the form's scaling may change.
        Dim top As Integer = ExtraGroupBox.Bottom + 6
        Dim left As Integer = ExtraGroupBox.Left
        Dim half As Integer = ExtraGroupBox.Width \ 2

        For Each panel As Panel In New Panel() {HeaderPanel, FilterPanel, ExtraPanel, ToolPanel1, ToolPanel2, ToolPanel3, ToolPanel4, OptionPanel1, OptionPanel2, GroupPanel, DetailPanel1, DetailPanel2, DetailPanel3}
            panel.Size = New Size(0, 0)
            Me.Controls.Add(panel)
        Next

        ListLabel.Location = New Point(left, top)
        ListLabel.Size = New Size(half - 10, 16)
        ListLabel.Visible = False
        ItemsList.Location = New Point(left, top + 18)
        ItemsList.Size = New Size(half - 10, 9 * 26 - 18)
        ItemsList.Visible = False
        Me.Controls.Add(ListLabel)
        Me.Controls.Add(ItemsList)

        Dim names As String() = {"BandOp", "BandGara", "RiuGrp", "RiuSep", "RiuPercQuo", "RiuQu1", "PathStime", "Euro", "NoteAudit"}
        Dim boxes As TextBox() = {_bandOpTextBox, _bandGaraTextBox, _riuGrpTextBox, _riuSepTextBox, _riuPercQuoTextBox, _riuQu1TextBox, _pathStimeTextBox, _euroTextBox, _noteAuditTextBox}
        For i As Integer = 0 To boxes.Length - 1
            Dim caption As New Label
            caption.Text = names(i)
            caption.Location = New Point(left + half, top + 3 + i * 26)
            caption.Size = New Size(90, 20)
            boxes(i).Location = New Point(left + half + 95, top + i * 26)
            boxes(i).Size = New Size(half - 95, 20)
            Me.Controls.Add(caption)
            Me.Controls.Add(boxes(i))
        Next

        Me.NextButton.Location = New Point(Me.NextButton.Left, top + 9 * 26 + 6)
        Me.ClientSize = New Size(Me.ClientSize.Width, Me.NextButton.Bottom + 12)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Every panel button shows this dialog again with its view as owner; a visible form cannot be
    ''' shown with an owner, so it is hidden first. Under Mono a form shown before stays unmapped
    ''' when shown again under another owner, so then it gets the owner and a new handle first.
    ''' </summary>
    Public Overloads Sub Show(ByVal owner As IWin32Window)
        If Me.Visible Then Me.Hide()
        If Me.IsHandleCreated AndAlso owner IsNot Me.Owner Then
            Me.Owner = TryCast(owner, Form)
            Me.RecreateHandle()
            MyBase.Show()
        Else
            MyBase.Show(owner)
        End If
    End Sub

    ' The accessors the report screens call.

    Public Function GetChildComboBox() As ComboBox
        Return ChildComboBox
    End Function

    Public Function GetParentComboBox() As ComboBox
        Return ParentComboBox
    End Function

    Public Function GetSummaryTextBox() As TextBox
        Return SummaryTextBox
    End Function

    Public Function GetNotesTextBox() As TextBox
        Return NotesTextBox
    End Function

    Public Function GetHeaderTextBox() As TextBox
        Return HeaderTextBox
    End Function

    Public Function GetFooterTextBox() As TextBox
        Return FooterTextBox
    End Function

    Public Function GetShowTimeCheckBox() As CheckBox
        Return ShowTimeCheckBox
    End Function

    Public Function GetYearComboBox() As ComboBox
        Return YearComboBox
    End Function

    Public Function GetPreviewLabel() As Label
        Return PreviewLabel
    End Function

    Public Function GetBandOpTextBox() As TextBox
        Return _bandOpTextBox
    End Function

    Public Function GetBandGaraTextBox() As TextBox
        Return _bandGaraTextBox
    End Function

    Public Function GetRiuGrpTextBox() As TextBox
        Return _riuGrpTextBox
    End Function

    Public Function GetRiuSepTextBox() As TextBox
        Return _riuSepTextBox
    End Function

    Public Function GetRiuPercQuoTextBox() As TextBox
        Return _riuPercQuoTextBox
    End Function

    Public Function GetRiuQu1TextBox() As TextBox
        Return _riuQu1TextBox
    End Function

    Public Function GetPathStimeTextBox() As TextBox
        Return _pathStimeTextBox
    End Function

    Public Function GetEuroTextBox() As TextBox
        Return _euroTextBox
    End Function

    Public Function GetNoteAuditTextBox() As TextBox
        Return _noteAuditTextBox
    End Function

    ''' <summary>DataReportForm's name for the notes box (designer Name "TxtDes").</summary>
    Friend ReadOnly Property txtDescrizione As TextBox
        Get
            Return NotesTextBox
        End Get
    End Property

    ''' <summary>
    ''' DataReportForm's name for the unit box: YearComboBox (designer Name "CmbUni", beside the
    ''' label "Scegliete il Numero Unità").
    ''' </summary>
    Friend ReadOnly Property txtumisura As ComboBox
        Get
            Return YearComboBox
        End Get
    End Property

End Class
