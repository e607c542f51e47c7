' Loads an entry record from an XML configuration file into the form's fields, lets the user pick
' an encrypted data file and an image, and writes the fields back out as a new configuration file.
' On load, the form reads the path held by MainForm2, falls back to a path from the app settings,
' and copies each record's children into the controls. Choosing a data file runs
' HiddenPathBox_TextChanged, which decrypts the file into XmlComuni and fills the type list.
' Picking a type then fills the subtypes, and picking a subtype sets the hidden value, so these
' steps must happen in that order. Saving checks three fields, resolves the data file against the
' remote folder, rewrites the configuration and passes four values to MainForm2.
Imports System.IO
Imports System.Xml
Imports System.Configuration

Partial Public Class EntryEditorForm2

    Private strPathLogo As String
    ''' <summary>
    ''' Holds the decrypted data document loaded by HiddenPathBox_TextChanged, which both combo-box
    ''' handlers query. They rely on a file having been loaded first, because until then
    ''' DocumentElement is Nothing.
    ''' </summary>
    Private XmlComuni As Xml.XmlDocument = New XmlDocument
    ''' <summary>
    ''' Shared, so the chosen path outlives this form instance. It starts empty, and in that case
    ''' save writes an empty logo element.
    ''' </summary>
    Public Shared SelectedImagePath As String = String.Empty

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        Me.InitializeComponent()
        ' With no resolver, loading the decrypted text does not fetch external DTDs or entities
        ' that the text references.
        XmlComuni.XmlResolver = Nothing
    End Sub

    Private Sub EntryEditorForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim deOpenDoc As New XmlDocument
        deOpenDoc.XmlResolver = Nothing
        Try

            ' Read up front but used only if loading the path from MainForm2 fails.
            Dim strPathLogoParam As String = ConfigurationManager.AppSettings(StringDecoder.Decode(-413559299))
            Dim nodeList As XmlNodeList
            Dim extractedNode As XmlNode
            Dim xmlStrLogo As String
            ' A default image is shown first and replaced only when a record names a logo file
            ' that exists. If this file is missing, FromFile throws and the outer handler abandons
            ' the whole load.
            PreviewPictureBox.Image = Image.FromFile(ConfigurationManager.AppSettings(StringDecoder.Decode(-413563998)))
            Dim xmlStrKey, xmlStrKind, xmlStrTitle, xmlStrPath, xmlStrDescription, xmlStrNotes, xmlStrExtra, xmlStrHiddenPath, xmlStrPathDisplay, xmlStrType, xmlStrSubtype, xmlStrHiddenValue As String
            xmlStrKey = String.Empty
            xmlStrKind = String.Empty
            xmlStrTitle = String.Empty
            xmlStrPath = String.Empty
            xmlStrDescription = String.Empty
            xmlStrNotes = String.Empty
            xmlStrExtra = String.Empty
            xmlStrHiddenPath = String.Empty
            xmlStrPathDisplay = String.Empty
            xmlStrType = String.Empty
            xmlStrSubtype = String.Empty
            xmlStrHiddenValue = String.Empty
            xmlStrLogo = String.Empty


            ' Stays False only when both load attempts fail, and both failures are silent; the
            ' else branch below then takes over.
            Dim vIsLoaded As Boolean = False


            'Carica configurazione

            Try
                deOpenDoc.Load(My.Forms.MainForm2.ConfigPath)
                vIsLoaded = True
            Catch ex As Exception
                Try
                    deOpenDoc.Load(strPathLogoParam)
                    vIsLoaded = True
                Catch
                End Try

            End Try

            If vIsLoaded Then

                ' Every matching record is copied into the same controls, so with several records
                ' the last one wins. With none, the fields keep their current text.
                nodeList = deOpenDoc.DocumentElement.SelectNodes(StringDecoder.Decode(-413559531))

                For Each extractedNode In nodeList

                    ' SelectSingleNode returns Nothing for a missing child, so a record lacking
                    ' any of these thirteen children raises an exception. The outer handler
                    ' catches it, and the fields already set keep their values.
                    xmlStrKey = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559545)).InnerText
                    xmlStrKind = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559502)).InnerText
                    xmlStrTitle = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559517)).InnerText
                    xmlStrPath = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559469)).InnerText
                    xmlStrDescription = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559488)).InnerText
                    xmlStrNotes = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559435)).InnerText
                    xmlStrExtra = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559452)).InnerText
                    xmlStrHiddenPath = extractedNode.SelectSingleNode(StringDecoder.Decode(-413594413)).InnerText
                    xmlStrPathDisplay = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559447)).InnerText
                    xmlStrType = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559676)).InnerText
                    xmlStrSubtype = extractedNode.SelectSingleNode(StringDecoder.Decode(-413594396)).InnerText
                    xmlStrHiddenValue = extractedNode.SelectSingleNode(StringDecoder.Decode(-413594418)).InnerText
                    xmlStrLogo = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559670)).InnerText
                    If xmlStrLogo <> String.Empty AndAlso IO.File.Exists(xmlStrLogo) Then
                        'impostato il percorso del logo esistente, prendo quello
                        xmlStrLogo = extractedNode.SelectSingleNode(StringDecoder.Decode(-413559670)).InnerText
                        ' The old image is disposed only after the new one is assigned, because
                        ' Image.FromFile keeps its source file locked until the image is disposed.
                        Dim oldImage As Image = PreviewPictureBox.Image
                        PreviewPictureBox.Image = Image.FromFile(xmlStrLogo)
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                        SelectedImagePath = xmlStrLogo
                    End If


                    KeyBox.Text = xmlStrKey
                    KindComboBox.Text = xmlStrKind
                    TitleTextBox.Text = xmlStrTitle
                    PathTextBox.Text = xmlStrPath
                    DescriptionBox.Text = xmlStrDescription
                    NotesBox.Text = xmlStrNotes
                    ExtraBox.Text = xmlStrExtra
                    PathDisplayBox.Text = xmlStrPathDisplay
                    ' Setting this box raises HiddenPathBox_TextChanged. That handler decrypts the
                    ' file, may overwrite PathDisplayBox and rebuilds the type list, which is why
                    ' type, subtype and hidden value are assigned only afterwards.
                    HiddenPathBox.Text = xmlStrHiddenPath

                    ' If the decrypt failed, the handler has already emptied HiddenPathBox, so the
                    ' display text is cleared here too.
                    If HiddenPathBox.Text = String.Empty Then
                        PathDisplayBox.Text = String.Empty
                    End If

                    ' When the text matches an item, the combo box selects it and raises
                    ' SelectedIndexChanged, which refills the subtypes before the next line sets
                    ' one.
                    TypeComboBox.Text = xmlStrType
                    SubtypeComboBox.Text = xmlStrSubtype
                    ' Assigned last so that the stored value overrides whatever the subtype
                    ' selection handler just wrote.
                    HiddenValueBox.Text = xmlStrHiddenValue

                Next
            Else
                'Configurazione non caricata: uso il logo predefinito nella cartella del programma
                xmlStrLogo = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, StringDecoder.Decode(-413559670)), StringDecoder.Decode(-413559620))
                ActivationState.WriteLogEntry(StringDecoder.Decode(-413559596))
                ActivationState.WriteLogEntry(StringDecoder.Decode(-413559564) & xmlStrLogo)
                If IO.File.Exists(xmlStrLogo) Then
                    Dim oldImage As Image = PreviewPictureBox.Image
                    PreviewPictureBox.Image = Image.FromFile(xmlStrLogo)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                    SelectedImagePath = xmlStrLogo
                End If

            End If



        Catch Exc As Exception
            ' The same decoded message is shown to the user and logged together with the form's
            ' name.
            MessageBox.Show(StringDecoder.Decode(-413559777))
            Dim str As String = StringDecoder.Decode(-413559777) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(str)
            ErrorLogger.yw(str, True)
        End Try

    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click


        Try

            ' Checks run in this order and stop at the first empty field. In that case only a
            ' message appears and nothing is written.
            If PathDisplayBox.Text = String.Empty Then
                MessageBox.Show(StringDecoder.Decode(-413559766))
            ElseIf TypeComboBox.Text = String.Empty Then
                MessageBox.Show(StringDecoder.Decode(-413559688))
            ElseIf SubtypeComboBox.Text = String.Empty Then
                MessageBox.Show(StringDecoder.Decode(-413558899))
            Else
                ' Path.Combine returns the second argument unchanged when it is rooted. An
                ' absolute setting is therefore kept, while a relative one such as "data" becomes
                ' StartupPath\data.
                Dim oRemotePath As String = ConfigurationManager.AppSettings(StringDecoder.Decode(-413573896))
                'Se il path è relativo, mi costruisco un percorso valido
                oRemotePath = System.IO.Path.Combine(Application.StartupPath, oRemotePath)

                Dim strFilePath As String = HiddenPathBox.Text
                ' Example: if C:\old\a.dat is missing, the code tries oRemotePath\a.dat instead.
                ' If that is missing too, it exits before the writer exists, so the existing
                ' configuration file is left untouched.
                If Not IO.File.Exists(strFilePath) Then
                    'Il file indicato non esiste, lo cerco nella cartella remota
                    strFilePath = IO.Path.Combine(oRemotePath, IO.Path.GetFileName(strFilePath))

                    If Not IO.File.Exists(strFilePath) Then
                        MessageBox.Show(StringDecoder.Decode(-413558832), StringDecoder.Decode(-413578585))
                        Exit Sub
                    End If
                End If

                Dim writer As XmlTextWriter
                ' Overwrites the same file the load handler tries first. The writer uses the same
                ' decoded child names, in the same order, that the load handler reads back.
                writer = New XmlTextWriter(My.Forms.MainForm2.ConfigPath, System.Text.Encoding.UTF8)

                ' Passing True makes the declaration carry standalone="yes".
                writer.WriteStartDocument(True)
                writer.Formatting = Formatting.Indented
                writer.Indentation = 2

                writer.WriteStartElement(StringDecoder.Decode(-413559014))

                Dim strKey, strKind, strTitle, strPath, strDescription, strNotes, strExtra As String
                strKey = KeyBox.Text
                strKind = KindComboBox.Text
                strTitle = TitleTextBox.Text
                strPath = PathTextBox.Text
                strDescription = DescriptionBox.Text
                strNotes = NotesBox.Text
                strExtra = ExtraBox.Text

                writer.WriteStartElement(StringDecoder.Decode(-413559545))
                writer.WriteString(strKey)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559502))
                writer.WriteString(strKind)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559517))
                writer.WriteString(strTitle)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559469))
                writer.WriteString(strPath)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559488))
                writer.WriteString(strDescription)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559435))
                writer.WriteString(strNotes)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559452))
                writer.WriteString(strExtra)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413594413))
                ' Writes the resolved strFilePath rather than the box text, so a fallback location
                ' found above is what gets persisted.
                writer.WriteString(strFilePath)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559447))
                writer.WriteString(PathDisplayBox.Text)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559676))
                writer.WriteString(TypeComboBox.Text)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413594396))
                writer.WriteString(SubtypeComboBox.Text)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413594418))
                writer.WriteString(HiddenValueBox.Text)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413559670))
                ' Written from the shared path set by loading or by the image picker, not from the
                ' picture box.
                writer.WriteString(SelectedImagePath)
                writer.WriteEndElement()


                writer.WriteEndElement()

                writer.WriteEndDocument()
                writer.Close()


                ' These shared values let MainForm2 use the saved entry once this form has closed.
                MainForm2.RecordFilePath = strFilePath
                MainForm2.RecordTemplate = PathDisplayBox.Text
                MainForm2.RecordSource = SubtypeComboBox.Text
                MainForm2.RecordTarget = HiddenValueBox.Text

                ' Close does not end this method, so the main form's buttons are still enabled
                ' after it.
                Me.Close()

                My.Forms.MainForm2.Button02.Enabled = True
                My.Forms.MainForm2.Button03.Enabled = True
                MainForm2.DataLoaded = True

            End If


        Catch Exc As Exception
            MessageBox.Show(StringDecoder.Decode(-413558987))
            Dim str As String = StringDecoder.Decode(-413558987) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(str)
            ErrorLogger.yw(str, True)
        End Try


    End Sub

    ''' <summary>
    ''' Closes without saving. The cancelled flag is set only when the main form's status text
    ''' equals one particular decoded value.
    ''' </summary>
    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click
        If MainForm2.StatusText = StringDecoder.Decode(-413558976) Then
            MainForm2.DialogCancelled = True
        End If
        Me.Close()
    End Sub

    Private Sub ChooseImageButton_Click(sender As Object, e As EventArgs) Handles ChooseImageButton.Click

        ' FileName is cleared so the dialog opens without a preselected name. Only the chosen path
        ' is remembered; the file itself is not copied.
        ImageFileDialog.Filter = StringDecoder.Decode(-413563939)
        ImageFileDialog.FileName = String.Empty
        If ImageFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim imageL As String = ImageFileDialog.FileName
            Dim oldImage As Image = PreviewPictureBox.Image
            PreviewPictureBox.Image = Image.FromFile(imageL)
            If oldImage IsNot Nothing Then oldImage.Dispose()
            SelectedImagePath = imageL
        End If

    End Sub

    ''' <summary>
    ''' Starts in the same folder the save handler falls back to. RestoreDirectory returns the
    ''' process's current directory to what it was once the dialog closes.
    ''' </summary>
    Private Sub OpenFileButton_Click(sender As Object, e As EventArgs) Handles OpenFileButton.Click
        Dim O As OpenFileDialog = New OpenFileDialog
        Dim sDir As String = String.Empty
        Dim rtl_remote_path As String = ConfigurationManager.AppSettings(StringDecoder.Decode(-413573896))
        O.InitialDirectory = IO.Path.Combine(Application.StartupPath, rtl_remote_path)
        O.Filter = StringDecoder.Decode(-413558920)
        O.FilterIndex = 0
        O.RestoreDirectory = True
        If O.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            sDir = O.FileName
            HiddenPathBox.Text = sDir

            ' Assigning new text already raises TextChanged, so a different path is processed
            ' twice. Re-picking the same path raises no event, and this explicit call still
            ' reloads it.
            HiddenPathBox_TextChanged(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Lists the second-level value of every row whose type child equals the chosen type. Unlike
    ''' the type list, this one is not deduplicated.
    ''' </summary>
    Private Sub TypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        SubtypeComboBox.Text = String.Empty
        SubtypeComboBox.Items.Clear()

        Dim rowsList As XmlNodeList
        rowsList = XmlComuni.DocumentElement.SelectNodes(StringDecoder.Decode(-413559140))
        Dim oNode As XmlElement
        Dim valTmp As String = TypeComboBox.Text
        For Each oNode In rowsList
            If valTmp = oNode.SelectSingleNode(StringDecoder.Decode(-413559135)).InnerText Then
                SubtypeComboBox.Items.Add(oNode.SelectSingleNode(StringDecoder.Decode(-413559085)).InnerText)
            End If
        Next

    End Sub

    Private Sub HiddenPathBox_TextChanged(sender As Object, e As EventArgs) Handles HiddenPathBox.TextChanged


        ' Empty text does nothing, so clearing the box leaves the lists and XmlComuni as they
        ' were.
        If HiddenPathBox.Text <> String.Empty Then

            Dim strRif As String = HiddenPathBox.Text
            Dim strKey As String
            Dim nameFile As String = IO.Path.GetFileName(strRif)

            SubtypeComboBox.Items.Clear()
            TypeComboBox.Items.Clear()

            ' The key is ProfileValue when it is set. Otherwise it is the string form of
            ' ErrorLogger.yw(True), and if that call throws, the still-empty ProfileValue is used.
            If MainForm2.ProfileValue = String.Empty Then
                Try
                    strKey = CStr(ErrorLogger.yw(True))
                Catch
                    strKey = MainForm2.ProfileValue
                End Try
            Else
                strKey = MainForm2.ProfileValue
            End If


            Try
                ' A missing file, a wrong key or malformed decrypted text all end up in the retry
                ' below.
                Dim txt As String = IO.File.ReadAllText(strRif)
                Dim txtDec As String = Constants.XmlCipher.Decrypt(txt, strKey)

                XmlComuni.LoadXml(txtDec)

            Catch xmlEx As Exception

                'If the decoding of the selected file failed, try with the local copy
                Try
                    Dim rtlFolder As String = ConfigurationManager.AppSettings(StringDecoder.Decode(-413573896))
                    rtlFolder = IO.Path.Combine(Application.StartupPath, rtlFolder)
                    ' The retry uses the same file name in the program's folder and passes the
                    ' key chosen above.
                    strRif = IO.Path.Combine(rtlFolder, nameFile)    'Ricavo il percorso interno da dov'è stato installato il programma

                    Dim txt As String = IO.File.ReadAllText(strRif)
                    Dim txtDec As String = Constants.XmlCipher.Decrypt(txt, strKey)


                    XmlComuni.LoadXml(txtDec)
                Catch
                    ' Clearing this box raises TextChanged again, which returns at once because
                    ' the text is empty. The error logged is the first one, not the retry's.
                    HiddenPathBox.Text = String.Empty
                    PathDisplayBox.Text = String.Empty
                    ActivationState.WriteLogEntry(xmlEx.Message)
                    ActivationState.WriteLogEntry(xmlEx.ToString)

                    ' Leaves before the lists are rebuilt, so both combo boxes stay cleared.
                    Return
                End Try

            End Try

            Dim rowsList As XmlNodeList
            ' Each matching row's attribute with the decoded name overwrites the display text, so
            ' the last one wins. With no match, the display keeps its previous text.
            rowsList = XmlComuni.DocumentElement.SelectNodes(StringDecoder.Decode(-413574138))

            Dim ElemRow As Xml.XmlElement
            For Each ElemRow In rowsList
                For Each attrTmp As XmlAttribute In ElemRow.Attributes
                    If attrTmp.Name = StringDecoder.Decode(-413574096) Then
                        PathDisplayBox.Text = attrTmp.Value
                    End If
                Next
            Next


            rowsList = XmlComuni.DocumentElement.SelectNodes(StringDecoder.Decode(-413559140))

            TypeComboBox.Items.Clear()
            For Each ElemRow In rowsList
                ' FindStringExact ignores case and returns -1 when nothing matches. Example: row
                ' types "A", "B", "a" yield the items "A" and "B".
                If TypeComboBox.FindStringExact(ElemRow.SelectSingleNode(StringDecoder.Decode(-413559135)).InnerText) = -1 Then
                    TypeComboBox.Items.Add(ElemRow.SelectSingleNode(StringDecoder.Decode(-413559135)).InnerText)
                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' Every row whose subtype matches is written in turn, so when subtypes repeat under different
    ''' types, the last such row in the document decides.
    ''' </summary>
    Private Sub SubtypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SubtypeComboBox.SelectedIndexChanged

        Dim rowsList As XmlNodeList
        rowsList = XmlComuni.DocumentElement.SelectNodes(StringDecoder.Decode(-413559140))
        Dim oNode As XmlElement
        Dim valTmp As String = SubtypeComboBox.Text

        For Each oNode In rowsList
            If oNode.SelectSingleNode(StringDecoder.Decode(-413559085)).InnerText = valTmp Then

                ' This holds the matched row's code and is left unchanged when no row matches.
                HiddenValueBox.Text = oNode.SelectSingleNode(StringDecoder.Decode(-413535151)).InnerText

            End If
        Next
    End Sub

    Private Sub PreviewPictureBox_Click(sender As Object, e As EventArgs) Handles PreviewPictureBox.Click

    End Sub
End Class
