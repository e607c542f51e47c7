' Hosts the main window: on load it runs a licence check, resolves configuration file paths, makes
' sure a data file exists (asking for one through a modal editor dialog if needed), and builds the
' shared tables and header labels. The other handlers act on the grid editor child window: saving,
' opening, inserting rows and toggling a column. The record details read at load go into shared
' fields, so other forms can read them after this form has loaded. HandleLoad must finish its
' profile block before the tables have any columns. Otherwise the handlers that touch them fail
' and report the error in their own Catch.
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Full path of the main configuration XML, built in HandleLoad from an app setting under the
    ''' startup folder's configuration subfolder; the profile block reloads the same file.
    ''' </summary>
    Public ConfigPath As String
    ''' <summary>
    ''' Set in HandleLoad only after a data file is known to exist, so it stays Nothing when the
    ''' load ends early.
    ''' </summary>
    Public ReportPath As String
    ''' <summary>
    ''' Fixed file name in the same configuration subfolder as ConfigPath; its whole text is read
    ''' into TextContent.
    ''' </summary>
    Public TextFilePath As String
    ''' <summary>
    ''' When True, InsertRow and RequestExit call ActivationState.AutoSave before doing their own
    ''' work.
    ''' </summary>
    Public AutoSaveEnabled As Boolean
    ''' <summary>
    ''' Path of the XML whose nodes supply the header label texts; when the file is missing, all
    ''' five labels are hidden.
    ''' </summary>
    Public LabelsConfigPath As String
    ''' <summary>
    ''' Gets a single String column during load and one row for each non-empty label value, the
    ''' company value always included.
    ''' </summary>
    Public LabelTable As New DataTable

    'Dichiarazione sottomaschere
    Public Shared StatusText As String
    ''' <summary>
    ''' Path of the XML whose nodes fill OptionTable, built the same way as ConfigPath.
    ''' </summary>
    Public Shared ItemsConfigPath As String

    'Dichiarazione DataTable
    Public Shared OptionTable As New DataTable

    'Variabili connessione db
    Public Shared DialogCancelled As Boolean
    ''' <summary>
    ''' Taken from app settings as it stands, without being combined with any folder.
    ''' </summary>
    Public Shared DefaultTemplate As String
    ''' <summary>
    ''' Set when the data file named in ConfigPath exists, and again after the profile block reads
    ''' the configuration. While it is False, HandleLoad keeps showing the editor dialog.
    ''' </summary>
    Public Shared DataLoaded As Boolean
    ''' <summary>
    ''' This and the following Record fields hold the values of the last node the profile block
    ''' matches, because each matched node overwrites them.
    ''' </summary>
    Public Shared RecordName As String
    Public Shared RecordType As String
    Public Shared RecordOwner As String
    Public Shared RecordDate As String
    Public Shared RecordStatus As String
    Public Shared RecordNote As String
    Public Shared RecordCategory As String
    Public Shared RecordLocation As String
    Public Shared RecordTemplate As String
    Public Shared RecordFilePath As String
    Public Shared RecordTarget As String
    Public Shared RecordSource As String
    ''' <summary>
    ''' Whole text of TextFilePath; stays Nothing when the file is missing or cannot be read.
    ''' </summary>
    Public Shared TextContent As String
    ''' <summary>
    ''' HandleLoad compares it with ErrorLogger.ProfileName; only on a match does the table and
    ''' label setup run.
    ''' </summary>
    Public Shared SelectedProfile As String
    ''' <summary>
    ''' Result of ErrorLogger.ReadLog(False), converted with CStr, taken right after ErrorLogger.Log
    ''' is called.
    ''' </summary>
    Public Shared ProfileValue As String

    ''' <summary>
    ''' Runs in a fixed order: licence, culture, paths, data file check, editor loop, then
    ''' profile-dependent setup. The licence exit and a cancelled dialog both leave the method
    ''' before the last line, so IsStartup stays True on those paths.
    ''' </summary>
    Private Sub HandleLoad(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Load
        ' Marks the whole load; it is reset only at the end of the method.
        IsStartup = True

        ' The licence check runs first, before anything that can throw.
        StatusText = StringDecoder.Decode(-413558976)
        ' The decoded status is also kept in StatusText, which RequestExit compares later.
        ActivationState.ApplyActivationState(StatusText)
        ' Application.Exit does not stop this method, so without a key the start ends here.
        If LicenseKey = ErrorLogger.KeyNone Then Exit Sub

        ' Setting the culture this early makes the later date and number handling on this thread
        ' follow it.
        Application.CurrentCulture = CultureInfo.CreateSpecificCulture(StringDecoder.Decode(-413545133))

        ' Any exception from here to the end, apart from the ones caught by the inner Try blocks,
        ' shows one message, logs the message and the stack trace, and skips the remaining steps.
        Try
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413545145))

            ' Hidden at every start, before any data is checked.
            StatusLabel2.Visible = False

            'Percorso XML
            ConfigPath = ConfigurationManager.AppSettings(StringDecoder.Decode(-413545095))
            ' When the setting value is an absolute path, Path.Combine returns it unchanged and
            ' the startup folder is ignored.
            ConfigPath = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, StringDecoder.Decode(-413545112)), ConfigPath)
            ' Uses the same configuration subfolder as ConfigPath, but a fixed file name instead
            ' of a setting.
            TextFilePath = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, StringDecoder.Decode(-413545112)), StringDecoder.Decode(-413545314))

            ActivationState.WriteLogEntry(StringDecoder.Decode(-413545331) + ConfigPath)
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413545305) + TextFilePath)

            LabelsConfigPath = ConfigurationManager.AppSettings(StringDecoder.Decode(-413568200))
            ' Combined the same way as ConfigPath, so a missing setting makes Path.Combine throw
            ' and the outer Catch ends the load.
            LabelsConfigPath = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, StringDecoder.Decode(-413545112)), LabelsConfigPath)

            ActivationState.WriteLogEntry(StringDecoder.Decode(-413545224) + LabelsConfigPath)

            ' Not combined with any folder here, unlike the other setting values.
            DefaultTemplate = ConfigurationManager.AppSettings(StringDecoder.Decode(-413545450))

            'Controllo configurazione DB
            If File.Exists(ConfigPath) Then

                ' Reached only when the configuration file exists; otherwise DataLoaded stays
                ' False and the editor dialog loop runs.
                ActivationState.WriteLogEntry(StringDecoder.Decode(-413545469))

                Dim oXmlDoc As New XmlDocument
                ' With no resolver, Load does not fetch external DTDs or entities that the file
                ' refers to.
                oXmlDoc.XmlResolver = Nothing
                ' Starts empty, and File.Exists on an empty string is False, so a file with no
                ' matching node leaves DataLoaded False.
                Dim sDbPath As String = String.Empty
                oXmlDoc.Load(ConfigPath)

                ' If several nodes match, the loop keeps only the last one's path; a node without
                ' the child element makes InnerText throw, and the outer Catch ends the load.
                Dim oNodeLst As XmlNodeList = oXmlDoc.DocumentElement.SelectNodes(StringDecoder.Decode(-413559531))

                For Each oNode As XmlNode In oNodeLst
                    With oNode
                        sDbPath = .SelectSingleNode(StringDecoder.Decode(-413594413)).InnerText
                    End With
                Next

                'Se esiste il file del DB
                If File.Exists(sDbPath) Then
                    ' Lets the load skip the editor dialog loop below.
                    DataLoaded = True
                End If

            End If

            ' Reading the text file is optional: a read failure is only logged, and the load
            ' continues with TextContent left as it was.
            If File.Exists(TextFilePath) Then
                ActivationState.WriteLogEntry(StringDecoder.Decode(-413545426))

                Try
                    TextContent = File.ReadAllText(TextFilePath)
                Catch ex As Exception
                    ActivationState.WriteLogEntry(StringDecoder.Decode(-413545397))
                End Try

            End If

            'Creazione DB
            If DataLoaded Then
                ActivationState.WriteLogEntry(StringDecoder.Decode(-413544571))
            Else

                ' The loop ends only when the dialog returns with DialogCancelled False and a
                ' RecordFilePath that exists; a path that does not exist is logged and the dialog
                ' opens again.
                Dim result As Boolean = False

                While Not result

                    ActivationState.WriteLogEntry(StringDecoder.Decode(-413544514))

                    ActivationState.WriteLogEntry(StringDecoder.Decode(-413544458))

                    ' Reset before each showing, so a True left from an earlier cancel does not
                    ' end this round. After the modal dialog closes, its value decides between
                    ' retrying and leaving.
                    DialogCancelled = False
                    ' ShowDialog blocks until the editor closes; the loop then reads the shared
                    ' DialogCancelled and RecordFilePath that the dialog left behind.
                    AppContext.Forms().EditorForm().ShowDialog()

                    'controllo la var di continuo
                    If Not DialogCancelled Then
                        ActivationState.WriteLogEntry(StringDecoder.Decode(-413544677))

                        If Not File.Exists(RecordFilePath) Then
                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413544672) + RecordFilePath + StringDecoder.Decode(-413544639))
                        Else

                            result = True
                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413544579))
                        End If
                    Else
                        ' Leaves the whole method, so the report path, the profile check, the
                        ' tables and the labels are not set up, and IsStartup stays True.
                        Exit Sub
                    End If

                End While

            End If

            ReportPath = ConfigurationManager.AppSettings(StringDecoder.Decode(-413544828))
            ' Built with the same subfolder rule as the other configuration paths.
            ReportPath = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, StringDecoder.Decode(-413545112)), ReportPath)

            ActivationState.ApplyActivationState(StringDecoder.Decode(-413544784))

            ' All table columns and header labels below are created only inside this branch.
            If SelectedProfile = ErrorLogger.ProfileName Then
                ActivationState.ApplyActivationState(StringDecoder.Decode(-413568089))

                ErrorLogger.Log(StringDecoder.Decode(-413544796), False)
                ' ErrorLogger.Log is called first and its log is then read back; CStr turns the
                ' returned value into the shared string.
                ProfileValue = CStr(ErrorLogger.ReadLog(False))

                'Lettura XML DB Imported
                Try
                    ' Failures in this block show a message and are logged, but setup continues
                    ' with the tables; DataLoaded then keeps whatever value it already had.
                    Dim oXmlDoc As New XmlDocument
                    oXmlDoc.XmlResolver = Nothing
                    oXmlDoc.Load(ConfigPath)
                    Dim oNodeLst As XmlNodeList = oXmlDoc.DocumentElement.SelectNodes(StringDecoder.Decode(-413559531))

                    For Each oNode As XmlNode In oNodeLst
                        With oNode
                            RecordName = .SelectSingleNode(StringDecoder.Decode(-413559545)).InnerText
                            RecordType = .SelectSingleNode(StringDecoder.Decode(-413559502)).InnerText
                            RecordOwner = .SelectSingleNode(StringDecoder.Decode(-413559517)).InnerText
                            RecordDate = .SelectSingleNode(StringDecoder.Decode(-413559469)).InnerText
                            RecordStatus = .SelectSingleNode(StringDecoder.Decode(-413559488)).InnerText
                            RecordNote = .SelectSingleNode(StringDecoder.Decode(-413559435)).InnerText
                            RecordCategory = .SelectSingleNode(StringDecoder.Decode(-413559452)).InnerText
                            RecordLocation = .SelectSingleNode(StringDecoder.Decode(-413559670)).InnerText
                            RecordFilePath = .SelectSingleNode(StringDecoder.Decode(-413594413)).InnerText
                            ' Unlike the configuration paths, this setting is combined with the
                            ' startup folder directly, without the configuration subfolder.
                            Dim pathrisorse As String = ConfigurationManager.AppSettings(StringDecoder.Decode(-413573896))
                            pathrisorse = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, pathrisorse)
                            ' Fallback chain: the configured path, then the same file name in the
                            ' resource folder, then the default file named in app settings. For
                            ' example, a missing file at some other folder tried as resource
                            ' folder plus its file name, and if that also fails, resource folder
                            ' plus the default name.
                            If Not File.Exists(RecordFilePath) Then
                                RecordFilePath = System.IO.Path.Combine(pathrisorse, System.IO.Path.GetFileName(RecordFilePath))
                                If Not File.Exists(RecordFilePath) Then
                                    RecordFilePath = System.IO.Path.Combine(pathrisorse, ConfigurationManager.AppSettings(StringDecoder.Decode(-413544764)))
                                End If
                            End If
                            ' An empty template is filled from the data file: each matching
                            ' element's attribute is checked, and the last match wins.
                            RecordTemplate = .SelectSingleNode(StringDecoder.Decode(-413559447)).InnerText
                            If RecordTemplate = String.Empty Then
                                Dim docXml As New XmlDocument
                                docXml.XmlResolver = Nothing
                                Try
                                    ' When RecordFilePath is already absolute, which it is after
                                    ' the fallback chain, Path.Combine returns it unchanged.
                                    docXml.Load(System.IO.Path.Combine(pathrisorse, RecordFilePath))
                                    Dim ndListVersion As XmlNodeList = docXml.DocumentElement.SelectNodes(StringDecoder.Decode(-413574138))
                                    For Each node As XmlElement In ndListVersion
                                        For Each attributo As XmlAttribute In node.Attributes
                                            If attributo.Name = StringDecoder.Decode(-413574096) Then
                                                RecordTemplate = attributo.Value
                                            End If
                                        Next
                                    Next
                                Catch
                                    ' Any failure while reading the data file clears both the
                                    ' template and the file path, so later code sees two empty
                                    ' values.
                                    RecordTemplate = String.Empty
                                    RecordFilePath = String.Empty
                                End Try
                            End If
                            ' A missing child element throws here and goes to the block's Catch;
                            ' fields already assigned keep the values they got.
                            RecordSource = .SelectSingleNode(StringDecoder.Decode(-413594396)).InnerText
                            RecordTarget = .SelectSingleNode(StringDecoder.Decode(-413594418)).InnerText
                        End With
                    Next

                    ' Reached only when every matched node was read without an exception.
                    DataLoaded = True

                Catch
                    MessageBox.Show(StringDecoder.Decode(-413559777))
                    ActivationState.WriteLogEntry(StringDecoder.Decode(-413559777) + StringDecoder.Decode(-413578877) + Me.Name)
                    ErrorLogger.Log(StringDecoder.Decode(-413559777) + StringDecoder.Decode(-413578877) + Me.Name, True)
                End Try

                'Creazione datacolumn IDfilepreventivi
                OptionTable.Columns.Add(StringDecoder.Decode(-413578414), GetType(String))
                ' OptionTable is Shared, so these columns live for the whole process; adding a
                ' name that already exists raises DuplicateNameException, which the outer Catch
                ' reports.
                OptionTable.Columns.Add(StringDecoder.Decode(-413594343), GetType(String))

                ItemsConfigPath = ConfigurationManager.AppSettings(StringDecoder.Decode(-413578547))
                ' Built the same way as ConfigPath; if the file is missing, OptionTable keeps its
                ' columns but gets no rows.
                ItemsConfigPath = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, StringDecoder.Decode(-413545112)), ItemsConfigPath)

                Dim doc As XmlDocument = New XmlDocument()
                doc.XmlResolver = Nothing

                'Verifica esistenza
                If File.Exists(ItemsConfigPath) Then
                    doc.Load(ItemsConfigPath)
                    ' Each matched node adds one row. Its two values come from child elements
                    ' whose decoded names match the two column names, so XML elements and columns
                    ' pair by name.
                    Dim nodelist As XmlNodeList = doc.DocumentElement.SelectNodes(StringDecoder.Decode(-413544712))
                    For Each node As XmlNode In nodelist
                        OptionTable.Rows.Add(New Object() {node.SelectSingleNode(StringDecoder.Decode(-413578414)).InnerText, node.SelectSingleNode(StringDecoder.Decode(-413594343)).InnerText})
                    Next
                End If

                ' Ten columns, all String except the second, which holds dates.
                MainTable.Columns.Add(StringDecoder.Decode(-413588862), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588986), GetType(Date))
                MainTable.Columns.Add(StringDecoder.Decode(-413588802), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588819), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588769), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588785), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588739), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588765), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588970), GetType(String))
                MainTable.Columns.Add(StringDecoder.Decode(-413588981), GetType(String))

                ' Nineteen columns: the first, twelfth and fourteenth are Integer, several are
                ' Double, and the rest String. The tenth shares its decoded name with MainTable's
                ' eighth column.
                DetailTable.Columns.Add(StringDecoder.Decode(-413557212), GetType(Integer))
                DetailTable.Columns.Add(StringDecoder.Decode(-413557161), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413577500), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413557178), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413557134), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413557140), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413564807), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413564821), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413564025), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413588765), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413563984), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558370), GetType(Integer))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558390), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558367), GetType(Integer))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558307), GetType(String))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558328), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558304), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558498), GetType(Double))
                DetailTable.Columns.Add(StringDecoder.Decode(-413558475), GetType(Double))

                'Aggiunta campi
                Try

                    Dim docInfoUte As New XmlDocument
                    docInfoUte.XmlResolver = Nothing
                    ' Added before the file check, so LabelTable has its column even when no
                    ' labels are found.
                    LabelTable.Columns.Add(StringDecoder.Decode(-413568246), GetType(String))

                    If File.Exists(LabelsConfigPath) Then

                        docInfoUte.Load(LabelsConfigPath)
                        Dim nodelist As XmlNodeList = docInfoUte.DocumentElement.SelectNodes(StringDecoder.Decode(-413568354))
                        ' Every node overwrites the label texts, while LabelTable keeps collecting
                        ' rows. With several nodes, the labels show the last node and the table
                        ' holds the values of all of them.
                        For Each node As XmlNode In nodelist

                            CompanyLabel.Text = node.SelectSingleNode(StringDecoder.Decode(-413568171)).InnerText
                            LabelTable.Rows.Add(New Object() {CompanyLabel.Text})

                            ' An empty value hides its label and adds no row; a missing element
                            ' throws and sends control to the Catch, which hides all five labels.
                            If Not node.SelectSingleNode(StringDecoder.Decode(-413568166)).InnerText = String.Empty Then
                                AddressLabel.Text = node.SelectSingleNode(StringDecoder.Decode(-413568166)).InnerText
                                LabelTable.Rows.Add(New Object() {AddressLabel.Text})
                            Else
                                AddressLabel.Visible = False
                            End If
                            If Not node.SelectSingleNode(StringDecoder.Decode(-413568181)).InnerText = String.Empty Then
                                CityLabel.Text = node.SelectSingleNode(StringDecoder.Decode(-413568181)).InnerText
                                LabelTable.Rows.Add(New Object() {CityLabel.Text})
                            Else
                                CityLabel.Visible = False
                            End If
                            If Not node.SelectSingleNode(StringDecoder.Decode(-413568136)).InnerText = String.Empty Then
                                PhoneLabel.Text = node.SelectSingleNode(StringDecoder.Decode(-413568136)).InnerText
                                LabelTable.Rows.Add(New Object() {PhoneLabel.Text})
                            Else
                                PhoneLabel.Visible = False
                            End If
                            If Not node.SelectSingleNode(StringDecoder.Decode(-413568151)).InnerText = String.Empty Then
                                EmailLabel.Text = node.SelectSingleNode(StringDecoder.Decode(-413568151)).InnerText
                                LabelTable.Rows.Add(New Object() {EmailLabel.Text})
                            Else
                                EmailLabel.Visible = False
                            End If

                        Next

                    Else

                        ' No labels file means no header at all, not just empty texts.
                        CompanyLabel.Visible = False
                        AddressLabel.Visible = False
                        CityLabel.Visible = False
                        PhoneLabel.Visible = False
                        EmailLabel.Visible = False

                    End If

                Catch ex As Exception
                    ' Hides every label even if some were filled before the failure, so a partial
                    ' header is never shown.
                    CompanyLabel.Visible = False
                    AddressLabel.Visible = False
                    CityLabel.Visible = False
                    PhoneLabel.Visible = False
                    EmailLabel.Visible = False

                    ActivationState.WriteLogEntry(StringDecoder.Decode(-413563734) + StringDecoder.Decode(-413578877) + Me.Name)
                    ErrorLogger.Log(StringDecoder.Decode(-413563734) + StringDecoder.Decode(-413578877) + Me.Name, True)
                End Try

                'Eliminazione File temporanei
                Dim percorsoDoc As String = StringDecoder.Decode(-413551952)

                ' Deletes numbered temporary files from 1 to PartCount + 1, skipping any that are
                ' absent. For example, PartCount 3 checks suffixes 1, 2, 3 and 4; PartCount 0
                ' checks only 1.
                For nocc As Integer = 1 To PartCount + 1
                    If File.Exists(percorsoDoc.ToString & StringDecoder.Decode(-413551917) & nocc & StringDecoder.Decode(-413551909)) Then File.Delete(percorsoDoc.ToString & StringDecoder.Decode(-413551917) & nocc & StringDecoder.Decode(-413551909))
                Next

                ' File.Delete does not throw when the file is absent, but does throw when its
                ' folder is missing; the outer Catch reports that.
                File.Delete(percorsoDoc.ToString & StringDecoder.Decode(-413551909))

            End If

        Catch ex As Exception

            ' One generic message covers every failure that reaches this point; the details go
            ' only to the log.
            MessageBox.Show(StringDecoder.Decode(-413544954))
            ActivationState.WriteLogEntry(ex.Message)
            ActivationState.WriteLogEntry(ex.ToString)

        End Try
        ' Reached only after the load has gone through every step or ended in the outer Catch.
        IsStartup = False

    End Sub

    Private Sub ShowSecondaryForm(ByVal sender As System.Object, ByVal e As EventArgs)
        ' Non-modal; the call returns at once.
        AppContext.Forms().SecondaryForm().Show()
    End Sub

    ''' <summary>
    ''' The report view is shown only while a grid editor is open; Activate brings it to the front
    ''' when it is already visible.
    ''' </summary>
    Private Sub ShowReportView(ByVal sender As System.Object, ByVal e As EventArgs) Handles MenuItem10.Click, Button01.Click
        Try

            If Application.OpenForms.OfType(Of GridEditorForm).Any Then
                AppContext.Forms().ReportViewForm().Show()
                AppContext.Forms().ReportViewForm().Activate()
            Else
                MsgBox(StringDecoder.Decode(-413544884), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413544854))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413544854) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413544854) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same check and windows as ShowReportView; only the error message differs.
    ''' </summary>
    Private Sub ShowSummaryView(ByVal sender As System.Object, ByVal e As EventArgs)
        Try
            If Application.OpenForms.OfType(Of GridEditorForm).Any Then
                AppContext.Forms().ReportViewForm().Show()
                AppContext.Forms().ReportViewForm().Activate()
            Else
                MsgBox(StringDecoder.Decode(-413544884), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            End If
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413546056))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413546056) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413546056) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only when a grid editor is open and GridEditorForm.HasPendingChanges is False. Because
    ''' And is not short-circuited, both sides are always evaluated.
    ''' </summary>
    Private Sub SaveDocument(ByVal sender As System.Object, ByVal e As EventArgs) Handles MenuItem16.Click, Button04.Click
        Try
            If Application.OpenForms.OfType(Of GridEditorForm).Any And Not GridEditorForm.HasPendingChanges Then

                ' A known path is written again without asking; only a new document goes through
                ' the save dialog.
                If Not CurrentFilePath = String.Empty Then
                    ActivationState.LoadGridFromXml(AppContext.Forms().GridEditor().ItemsGrid, CurrentFilePath)
                    HasUnsavedChanges = False
                Else
                    ' An empty grid with no path is left as it is, with no dialog.
                    If AppContext.Forms().GridEditor().ItemsGrid.Rows.Count > 0 Then

                        Dim saveFileDlg As New SaveFileDialog
                        saveFileDlg.InitialDirectory = StringDecoder.Decode(-413575971)
                        saveFileDlg.Filter = StringDecoder.Decode(-413575995)

                        If (saveFileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                            ' CurrentFilePath is set only after OK, so cancelling leaves the
                            ' document without a path and the next save asks again.
                            CurrentFilePath = saveFileDlg.FileName
                            ActivationState.LoadGridFromXml(AppContext.Forms().GridEditor().ItemsGrid, CurrentFilePath)
                            HasUnsavedChanges = False
                            ' The file name label changes only in this branch; saving to a known
                            ' path leaves it as it is.
                            AppContext.Forms().GridEditor().FileNameLabel.Text = Path.GetFileName(CurrentFilePath)
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413545194))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413545194) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413545194) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a file sets CurrentFilePath and IsFileOpened before the grid editor opens, so the
    ''' editor can read them when it loads; cancelling changes nothing.
    ''' </summary>
    Public Sub OpenDocument()
        Try
            Dim saveFileDlg As New OpenFileDialog
            saveFileDlg.InitialDirectory = StringDecoder.Decode(-413575971)
            saveFileDlg.Filter = StringDecoder.Decode(-413575995)

            If (saveFileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                CurrentFilePath = saveFileDlg.FileName
                IsFileOpened = True

                Dim child As New Form 'Child è La Maschera della preview
                Dim newMDIChild As GridEditorForm = AppContext.Forms().GridEditor()
                ' Becomes an MDI child of this form. ChildWindowCount goes up each time, even when
                ' the same editor instance is returned again.
                newMDIChild.MdiParent = Me
                ChildWindowCount += 1
                newMDIChild.Show()
                newMDIChild.WindowState = FormWindowState.Maximized

                ' The grid is made 40 pixels narrower than this form after the child is maximised.
                AppContext.Forms().GridEditor().ItemsGrid.Width = Me.Width - 40

            End If
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413568447))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413568447) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413568447) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a blank row above the current row when checks on that row's cell value pass; nothing
    ''' happens without a current cell.
    ''' </summary>
    Private Sub InsertRow(ByVal sender As System.Object, ByVal e As EventArgs)
        Try

            If AutoSaveEnabled Then
                ActivationState.AutoSave()
            End If

            If Not IsNothing(AppContext.Forms().GridEditor().ItemsGrid.CurrentCell) Then

                ' Twenty-seven values that Rows.Insert places into the cells in column order.
                Dim my_array As String() = New String() {StringDecoder.Decode(-413595761), StringDecoder.Decode(-413575869), StringDecoder.Decode(-413595743), StringDecoder.Decode(-413595758), StringDecoder.Decode(-413595810), StringDecoder.Decode(-413595816), StringDecoder.Decode(-413595788), StringDecoder.Decode(-413595786), StringDecoder.Decode(-413595813), StringDecoder.Decode(-413545999), StringDecoder.Decode(-413595737), StringDecoder.Decode(-413595734), StringDecoder.Decode(-413595792), StringDecoder.Decode(-413595751), StringDecoder.Decode(-413595798), StringDecoder.Decode(-413595736), StringDecoder.Decode(-413595795), StringDecoder.Decode(-413595779), StringDecoder.Decode(-413595805), StringDecoder.Decode(-413571326), StringDecoder.Decode(-413595750), StringDecoder.Decode(-413595780), StringDecoder.Decode(-413595754), StringDecoder.Decode(-413595768), StringDecoder.Decode(-413595770), StringDecoder.Decode(-413595748), StringDecoder.Decode(-413595791)}

                Dim rowIndex As Integer = AppContext.Forms().GridEditor().ItemsGrid.CurrentCell.RowIndex

                Dim rowCell As DataGridViewCell = AppContext.Forms().GridEditor().ItemsGrid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229))
                Dim args As Object() = New Object() {rowCell.Value}
                Dim copyBack As Boolean() = New Boolean() {True}
                ' A late-bound call to a method of Strings on the cell value; the copy-back array
                ' lets a ByRef argument changed by that method be written back into the cell.
                Dim cellValue As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), args, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    rowCell.Value = args(0)
                End If

                ' Rows 0 and 1 never pass, because rowIndex must be greater than 1.
                Dim isValid As Object = cellValue <> StringDecoder.Decode(-413561704) And rowIndex > 1

                rowCell = AppContext.Forms().GridEditor().ItemsGrid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229))
                args = New Object() {rowCell.Value}
                copyBack = New Boolean() {True}
                ' Repeats the same late-bound call on the same cell, so check is compared with a
                ' second marker.
                Dim check As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), args, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    rowCell.Value = args(0)
                End If

                ' Example: current row 5 with a value equal to neither marker gets the new row
                ' inserted at index 5, and the old row moves to 6.
                If isValid And check <> StringDecoder.Decode(-413575853) Then
                    AppContext.Forms().GridEditor().ItemsGrid.Rows.Insert(rowIndex, my_array)
                End If

            End If


        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413546222))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413546222) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413546222) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    Private Sub ShowEditorWindow(ByVal sender As System.Object, ByVal e As EventArgs)
        Try
            ' Shown non-modally here, unlike the modal showing inside HandleLoad's loop.
            AppContext.Forms().EditorForm().Show()
            AppContext.Forms().EditorForm().Activate()
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413546159))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413546159) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413546159) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    Private Sub ShowPreviewWindow(ByVal sender As System.Object, ByVal e As EventArgs)
        Try

            ' Like the report view, the preview needs an open grid editor.
            If Application.OpenForms.OfType(Of GridEditorForm).Any Then
                AppContext.Forms().PreviewForm().Show()
                AppContext.Forms().PreviewForm().Activate()
            Else
                MsgBox(StringDecoder.Decode(-413544884), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413546143))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413546143) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413546143) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    Private Sub ToggleColumnVisibility(ByVal sender As System.Object, ByVal e As EventArgs) Handles MenuItem54.Click
        Try
            ' Columns indexed by a name that does not exist return Nothing, so the property access
            ' throws, and the Catch reports it.
            If Not AppContext.Forms().GridEditor().ItemsGrid.Columns(StringDecoder.Decode(-413574906)).Visible = True Then
                AppContext.Forms().GridEditor().ItemsGrid.Columns(StringDecoder.Decode(-413574906)).Visible = True
                ' The button text follows the column's new visibility, one text for shown and
                ' another for hidden.
                ColumnToggleButton.Text = StringDecoder.Decode(-413546320)
            Else
                AppContext.Forms().GridEditor().ItemsGrid.Columns(StringDecoder.Decode(-413574906)).Visible = False
                ColumnToggleButton.Text = StringDecoder.Decode(-413546287)
            End If
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413563734))
            ActivationState.WriteLogEntry(StringDecoder.Decode(-413563734) + StringDecoder.Decode(-413578877) + Me.Name)
            ErrorLogger.Log(StringDecoder.Decode(-413563734) + StringDecoder.Decode(-413578877) + Me.Name, True)
        End Try
    End Sub

    Private Sub HandleEmptyEvent(ByVal sender As System.Object, ByVal e As EventArgs)

    End Sub

    Private Sub RequestExit(ByVal sender As System.Object, ByVal e As EventArgs) Handles MenuItem42.Click
        ' Marks the document as changed before any other step, including the optional autosave.
        HasUnsavedChanges = True

        If AutoSaveEnabled Then
            ActivationState.AutoSave()
        End If

        ' Or evaluates both sides; DeleteSelectedRow runs when no filter is active or when
        ' StatusText equals the decoded value, and otherwise only a message is shown.
        If GridEditorForm.IsFilterActive = False Or StatusText = StringDecoder.Decode(-413563526) Then
            DeleteSelectedRow()
        Else
            MsgBox(StringDecoder.Decode(-413563756), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
        End If

    End Sub

End Class
