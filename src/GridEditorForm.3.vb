' The code prepares the grid editor form when it loads and responds to clicks in its grid. Load
' resets the form's flags and tables and defines the column layouts of the main and archive
' tables. It then fills those tables and the grid from the XML file path held by MainForm2, or
' from ActivationState.LastMessage when that is set. Whether data came back decides which text
' boxes are editable and which MainForm2 toolbar buttons are enabled. The two click handlers share
' a preview PictureBox found by a fixed name: each click removes any earlier one, a cell click may
' open a lookup combo box over the grid, and a content click may show an image file named in the
' row.
Imports System.IO

Partial Public NotInheritable Class GridEditorForm
    Inherits Form
#Region "Dichiarazioni"


#End Region


    ''' <summary>
    ''' All loading runs inside one outer Try. The nested Try blocks let field initialization and
    ''' the clearing of MainForm2's tables fail silently without stopping the load, while any later
    ''' exception jumps to the Catch that logs it and resets the flags.
    ''' </summary>
    Public Sub GridEditorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppContext.Forms.DlgAttesa.Show()
        ' DoEvents lets the wait dialog paint before the loading work keeps the UI thread busy.
        System.Windows.Forms.Application.DoEvents()

        ' IsReadOnly starts True and is set back to False only in the error path below.
        IsReadOnly = True
        Try
            Try
                MainTable = New System.Data.DataTable
                ColumnTable = New System.Data.DataTable
                DetailTable = New System.Data.DataTable
                ChangeTable = New System.Data.DataTable
                ArchiveTable = New System.Data.DataTable
                ' Header and footer start from the same decoded value; the footer check further
                ' down compares against it to decide whether the save and download buttons may be
                ' enabled.
                DefaultHeader = StringDecoder.Decode(-413571326)
                PendingFilter = String.Empty
                DefaultFooter = StringDecoder.Decode(-413571326)
                _pendingRows = New List(Of String())
                IsFilterActive = False
                IsSaveEnabled = False
                IsPrinting = False
                HasPendingChanges = False

            Catch
            End Try
            Try
                MainForm2.MainTable.Rows.Clear()
            Catch
            End Try
            Try
                MainForm2.DetailTable.Rows.Clear()
            Catch
            End Try

            ' MainForm2's unsaved-changes flag is cleared right after its tables have been
            ' emptied.
            AppContext.Forms.MainForm2.HasUnsavedChanges = False

            ' MainTable gets 14 typed columns: an integer, a date, two integers, four strings,
            ' five doubles and a final string.
            MainTable.Columns.Add(StringDecoder.Decode(-413593639), GetType(Integer))
            MainTable.Columns.Add(StringDecoder.Decode(-413593620), GetType(DateTime))
            MainTable.Columns.Add(StringDecoder.Decode(-413583929), GetType(Integer))
            MainTable.Columns.Add(StringDecoder.Decode(-413583926), GetType(Integer))
            MainTable.Columns.Add(StringDecoder.Decode(-413583877), GetType(String))
            MainTable.Columns.Add(StringDecoder.Decode(-413583890), GetType(String))
            MainTable.Columns.Add(StringDecoder.Decode(-413594343), GetType(String))
            MainTable.Columns.Add(StringDecoder.Decode(-413584124), GetType(String))
            MainTable.Columns.Add(StringDecoder.Decode(-413584091), GetType(Double))
            MainTable.Columns.Add(StringDecoder.Decode(-413584075), GetType(Double))
            MainTable.Columns.Add(StringDecoder.Decode(-413584043), GetType(Double))
            MainTable.Columns.Add(StringDecoder.Decode(-413584037), GetType(Double))
            MainTable.Columns.Add(StringDecoder.Decode(-413584056), GetType(Double))
            MainTable.Columns.Add(StringDecoder.Decode(-413584025), GetType(String))
            ' ColumnTable is pointed at the same DataTable object, not a copy, so it keeps this
            ' column layout even if MainTable is replaced by the loaded table below.
            ColumnTable = MainTable
            MainTable.Rows.Clear()

            ' With no rows, a non-empty CurrentFilePath makes MainTable the table read from that
            ' XML file, whose columns then come from the loader rather than from the layout above.
            If MainTable.Rows.Count = 0 Then
                If MainForm2.CurrentFilePath <> String.Empty Then
                    MainTable = ActivationState.LoadItemsFromXml(MainForm2.CurrentFilePath)
                End If
            End If

            ' Rows present means a file's data is shown: ToolStripComboBox_Listino is enabled and
            ' the detail text boxes become read-only, each copying TextBox_Codice's setting so
            ' they stay in step.
            If MainTable.Rows.Count > 0 Then

                IsFilterActive = True

                AppContext.Forms.MainForm2.ToolStripComboBox_Listino.Enabled = True

                TextBox_Codice.ReadOnly = True
                TextBox_Legenda.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_Estesa.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_U_m.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_Data.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_Prezzo.ReadOnly = TextBox_Codice.ReadOnly

            Else
                ' With no rows the text boxes become editable, and the combo box, save and
                ' download buttons on MainForm2 are disabled.
                TextBox_Codice.ReadOnly = False
                TextBox_Legenda.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_Estesa.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_U_m.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_Data.ReadOnly = TextBox_Codice.ReadOnly
                TextBox_Prezzo.ReadOnly = TextBox_Codice.ReadOnly

                AppContext.Forms.MainForm2.ToolStripComboBox_Listino.Enabled = False

                AppContext.Forms.MainForm2.ToolStripButton_Salva.Enabled = False
                AppContext.Forms.MainForm2.ToolStripButton_Download.Enabled = False
            End If


            ' ChangeTable gets one column per grid column, named like it and of the DataTable
            ' default String type, only if it has none yet; a non-empty CurrentFilePath then
            ' replaces it with the grouped report loaded from that file.
            ChangeTable.Clear()
            If ChangeTable.Columns.Count = 0 Then
                For Each dtc In Me.DataGridView_Vis.Columns
                    ChangeTable.Columns.Add(dtc.Name)
                Next
            End If
            If ChangeTable.Rows.Count = 0 Then
                If MainForm2.CurrentFilePath <> String.Empty Then
                    ChangeTable = ActivationState.LoadGroupedReport(MainForm2.CurrentFilePath)
                End If
            End If

            ' Save and download are enabled only when the footer differs from its initial default
            ' and IsFilterActive was set by loaded rows; IsPrinting is set whenever the footer
            ' differs.
            If DefaultFooter = StringDecoder.Decode(-413571326) Then
                AppContext.Forms.MainForm2.ToolStripButton_Salva.Enabled = False
                AppContext.Forms.MainForm2.ToolStripButton_Download.Enabled = False
            Else
                IsPrinting = True
                If IsFilterActive Then
                    AppContext.Forms.MainForm2.ToolStripButton_Salva.Enabled = True
                    AppContext.Forms.MainForm2.ToolStripButton_Download.Enabled = True
                Else
                    AppContext.Forms.MainForm2.ToolStripButton_Salva.Enabled = False
                    AppContext.Forms.MainForm2.ToolStripButton_Download.Enabled = False
                End If
            End If


            ' ArchiveTable is rebuilt with 18 columns: an integer, a date, two integers and 14
            ' doubles.
            ArchiveTable.Columns.Clear()
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413581489), GetType(Integer))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413581445), GetType(DateTime))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413593639), GetType(Integer))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413581679), GetType(Integer))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413581683), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576763), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576731), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576935), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576904), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413577500), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576874), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576887), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413576858), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413577057), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413577035), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413577046), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413577009), GetType(Double))
            ArchiveTable.Columns.Add(StringDecoder.Decode(-413565749), GetType(Double))

            ' A non-empty ActivationState.LastMessage takes priority over CurrentFilePath as the
            ' source file; IsSaveEnabled is set only if the loaded table has rows.
            If ArchiveTable.Rows.Count = 0 Then
                If ActivationState.LastMessage <> String.Empty Then
                    ArchiveTable = ActivationState.LoadTableFromXml(ActivationState.LastMessage)
                ElseIf MainForm2.CurrentFilePath <> String.Empty Then
                    ArchiveTable = ActivationState.LoadTableFromXml(MainForm2.CurrentFilePath)
                End If
            End If
            If ArchiveTable.Rows.Count > 0 Then
                IsSaveEnabled = True
            End If

            ' The grid starts 36 pixels from the left edge, the width given to the arrow button
            ' beside it, and stays hidden until it has been filled further down.
            Me.DataGridView_Vis.Left = 36
            Me.Button_FrecciaVis.Left = 0
            Me.Button_FrecciaVis.Width = 36
            Me.TextBox_File_caricato.Text = String.Empty
            Me.TextBox_ID.Visible = False 'nascondiamo
            Me.DataGridView_Vis.Enabled = True
            Me.Panel_Dettagli.Visible = False
            Me.DataGridView_Vis.AllowUserToAddRows = False
            Me.DataGridView_Vis.Visible = False

            'CARICAMENTO DATAGRIDVIEW
            If MainForm2.IsFileOpened Then
                ' Same priority as for ArchiveTable: LastMessage first, else CurrentFilePath,
                ' loaded into the grid with False as the last argument.
                If ActivationState.LastMessage <> String.Empty Then
                    ActivationState.LoadGridFromXml(Me.DataGridView_Vis, ActivationState.LastMessage, False)
                Else
                    ActivationState.LoadGridFromXml(Me.DataGridView_Vis, MainForm2.CurrentFilePath, False)
                End If

                Me.TextBox_Percorso.Text = MainForm2.CurrentFilePath
                If Me.DataGridView_Vis.Rows.Count = 0 Then
                    MainForm2.NextRecordNumber = 0
                End If
                ' IsFileOpened is cleared, so a later load takes the Else branch unless it is set
                ' again; NextRecordNumber then comes from ActivationState's last sequence number
                ' and MaxKeyValue from the largest value of one grid column.
                MainForm2.IsFileOpened = False
                MainForm2.NextRecordNumber = CInt(ActivationState.GetLastSequenceNumber())
                AppContext.Forms.MainForm2.MaxKeyValue = CInt(ActivationState.GetMaxValueForKey(StringDecoder.Decode(-413575833), Me.DataGridView_Vis))
                MainForm2.StatusText = StringDecoder.Decode(-413568259)
                ActivationState.ApplyActivationState(MainForm2.StatusText)

            Else

                ' Without an opened file the status text and path box show fixed messages,
                ' filtering is off and numbering restarts at zero.
                MainForm2.StatusText = StringDecoder.Decode(-413568285)
                ActivationState.ApplyActivationState(MainForm2.StatusText)
                IsFilterActive = False
                Me.TextBox_Percorso.Text = StringDecoder.Decode(-413568484)
                MainForm2.NextRecordNumber = 0

            End If

            ' The grid is shown only now, after loading has finished.
            Me.DataGridView_Vis.Visible = True

            Me.Label_Titolo.Text = BaseTitle + MainForm2.RecordTarget
            ' The title is placed left of the model label with a 20-pixel gap; for example a
            ' 1200-pixel form with a 200-pixel label gives 1200 - 36 - 200 - 20 = 944.
            Me.Label_Titolo.Left = Me.Width - Me.DataGridView_Vis.Left - Me.Label_Modello.Width - 20
            Me.Label_Modello.Text = MainForm2.RecordTemplate

            If HasPendingChanges Then
                Me.Label_SOLOaggiornamenti.Text = StringDecoder.Decode(-413568497)
            Else
                Me.Label_SOLOaggiornamenti.Text = StringDecoder.Decode(-413568626)
            End If

            ' The contents of the six detail text boxes are captured into fields at load time;
            ' later edits to the boxes do not change these fields.
            ReportDate = TextBox_Codice.Text
            ReportFooter = TextBox_Legenda.Text
            SourcePath = TextBox_Estesa.Text
            TargetPath = TextBox_U_m.Text
            BackupPath = TextBox_Prezzo.Text
            ExportPath = TextBox_Data.Text

            ' LastMessage is cleared after use, so the next load reads from CurrentFilePath;
            ' LoadedFlag holds the text "False" produced by CStr.
            ActivationState.LastMessage = String.Empty
            AppContext.Forms.MainForm2.LoadedFlag = CStr(False)
            AppContext.Forms.MainForm2.ToolStripStatusLabel_Stato.Text = StringDecoder.Decode(-413568478)

            ' With more than one row the grid scrolls so the last row is the first one displayed;
            ' with 10 rows the index becomes 9.
            If DataGridView_Vis.Rows.Count > 1 Then
                Me.DataGridView_Vis.FirstDisplayedScrollingRowIndex = Me.DataGridView_Vis.Rows.Count - 1
            End If

            Me.WindowState = FormWindowState.Maximized
        Catch
            ' On any error the message is shown, the same text plus the form name goes to
            ' ActivationState's log and to ErrorLogger, and IsReadOnly and IsFileOpened are reset
            ' to False.
            MessageBox.Show(StringDecoder.Decode(-413568447))

            Dim msgErrore = StringDecoder.Decode(-413568447) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(msgErrore)
            Call ErrorLogger.LogError((msgErrore), True)

            IsReadOnly = False
            MainForm2.IsFileOpened = False

        End Try
        ' Focus goes to the grid whether the load succeeded or failed.
        Me.DataGridView_Vis.Focus()
    End Sub


#Region "Gestione Testi e Calcolo Prezzi"

    ''' <summary>
    ''' Selects the whole row of the first selected cell and removes any image preview left by a
    ''' content click. For a matching row and column it toggles the lookup combo box: a click while
    ''' the box is hidden fills and opens it, a click while it is visible hides it. Clicks on the
    ''' header row (RowIndex -1) only do the first two steps.
    ''' </summary>
    Private Sub DataGridView_Vis_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If DataGridView_Vis.SelectedCells.Count > 0 Then
            DataGridView_Vis.Rows(DataGridView_Vis.SelectedCells(0).RowIndex).Selected = True
        End If

        If Me.Controls.Find(StringDecoder.Decode(-413568078), True).Length > 0 Then
            Me.Controls.RemoveByKey(StringDecoder.Decode(-413568078))
        End If

        If e.RowIndex >= 0 Then

            If LCase(DataGridView_Vis.Columns.Item(e.ColumnIndex).Name) = StringDecoder.Decode(-413594132) And LCase(DataGridView_Vis.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
                If Me.ComboBox_imm_vis.Visible = False Then
                    ' LoadLookupItems gets False when RecordFilePath has the extension compared
                    ' here and True otherwise, with a cell value of the clicked row as the second
                    ' argument.
                    If Path.GetExtension(MainForm2.RecordFilePath) = StringDecoder.Decode(-413561452) Then
                        LoadLookupItems(False, DataGridView_Vis.Rows(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594413)).Value.ToString)
                    Else
                        LoadLookupItems(True, DataGridView_Vis.Rows(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594413)).Value.ToString)
                    End If


                    'devo posizionare il combobox nella posizione della cella corrente
                    Dim pointx As Integer = DataGridView_Vis.GetCellDisplayRectangle(e.ColumnIndex + 1, e.RowIndex, False).Location.X + DataGridView_Vis.Left

                    ' X is the left of the cell to the right of the clicked one, shifted by the
                    ' grid's Left; GetCellDisplayRectangle returns an empty rectangle when that
                    ' cell is not displayed, which puts the box at the grid's left edge. Y sits
                    ' just below the column headers, not at the clicked row.
                    Dim pointy As Integer = DataGridView_Vis.Top + DataGridView_Vis.ColumnHeadersHeight

                    Dim p As New Point

                    p.X = pointx
                    p.Y = pointy

                    Me.ComboBox_imm_vis.Location = p
                    ' The combo box width matches a cell of the clicked row in the named column.
                    Me.ComboBox_imm_vis.Width = DataGridView_Vis.Rows(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594343)).Size.Width

                    Me.ComboBox_imm_vis.DroppedDown = True
                    Me.ComboBox_imm_vis.Visible = True
                    ' The combo box text joins two cells of the row with a decoded separator
                    ' between them.
                    Me.ComboBox_imm_vis.Text = DataGridView_Vis.Rows(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594132)).Value & StringDecoder.Decode(-413561447) & DataGridView_Vis.Rows(e.RowIndex).Cells.Item(StringDecoder.Decode(-413594615)).Value

                Else

                    Me.ComboBox_imm_vis.Visible = False

                End If
            Else
                Me.ComboBox_imm_vis.Visible = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles Box2.CellContentClick. Removes any earlier preview and commits a pending edit when
    ''' the named cell of the clicked row is selected, so its value is current. Then, for a matching
    ''' row and column, it shows the image file named in the row as a preview.
    ''' </summary>
    Private Sub DataGridView_Vis_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Box2.CellContentClick

        If Me.Controls.Find(StringDecoder.Decode(-413568078), True).Length > 0 Then
            Me.Controls.RemoveByKey(StringDecoder.Decode(-413568078))
        End If

        If e.RowIndex >= 0 Then
            If DataGridView_Vis.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Selected Then
                DataGridView_Vis.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

            If LCase(DataGridView_Vis.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413593838) AndAlso LCase(DataGridView_Vis.Columns.Item(e.ColumnIndex).Name) = StringDecoder.Decode(-413594343) Then
                ' Nothing is shown when the path cell is empty or the file does not exist.
                If DataGridView_Vis.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594615)).Value.ToString <> String.Empty Then
                    Dim qImage As String = DataGridView_Vis.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594615)).Value.ToString
                    If File.Exists(qImage) Then
                        Dim myImage As New System.Drawing.Bitmap(qImage)
                        Dim myImagePictureBox As New PictureBox
                        ' The preview gets the fixed name both click handlers search for, so the
                        ' next click in the grid removes it.
                        myImagePictureBox.Name = StringDecoder.Decode(-413568078)
                        Me.Controls.Add(myImagePictureBox)

                        myImagePictureBox.Image = myImage

                        ' The preview is centered at half the form's size; a 1000 by 800 form
                        ' gives top 200, left 250, height 400 and width 500. StretchImage fits the
                        ' bitmap to that box regardless of its proportions, and BringToFront puts
                        ' it over the grid.
                        myImagePictureBox.Top = CInt(Me.Height / 4)
                        myImagePictureBox.Left = CInt(Me.Width / 4)
                        myImagePictureBox.Height = CInt(Me.Height / 2)
                        myImagePictureBox.Width = CInt(Me.Width / 2)
                        myImagePictureBox.SizeMode = PictureBoxSizeMode.StretchImage
                        myImagePictureBox.BringToFront()

                    End If
                End If

            End If
        End If

    End Sub

#End Region


End Class
