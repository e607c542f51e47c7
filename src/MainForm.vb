' Edits the company record kept in one XML file, with a root ITDatiAzienda and a single
' ITCurriculum child. On load, the form reads the file at CompanyFilePath, or else the path in the
' DatiAzienda app setting, and fills the text boxes and the Yes/No pair from it. If neither file
' loads, it copies a few fields from the company profile form instead. On save, it checks the
' province and postcode with ActivationState, requires nine boxes to be filled, rewrites the file
' through NormalizePath, and then passes a one-row DataTable to ErrorLogger.yw, whose reply
' decides the message shown. Both handlers send any exception to the same "file not found" message
' and logs.
Imports System.Xml

Public NotInheritable Class MainForm

    Private _xmlDocument As New XmlDocument()
    Public Shared _defaultPath As String = String.Empty

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Fills the form from the first source that loads, so the boxes open with the saved record.
    ''' Any exception thrown inside, including a bad element or a non-numeric ChkPrezziario, lands
    ''' in the outer catch.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            StatusBox.Text = "ITDirezione"
            Dim xmlDoc As New XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            xmlDoc.XmlResolver = Nothing
            ' AppSettings gives Nothing when the key is absent; Load then throws and the inner
            ' catch swallows it.
            Dim DatiAziendaPath As String = System.Configuration.ConfigurationManager.AppSettings("DatiAzienda")
            Dim _Azienda As String = String.Empty
            Dim _IndrizzoAzienda As String = String.Empty
            Dim _CAP As String = String.Empty
            Dim _Provincia As String = String.Empty
            Dim _Telefono As String = String.Empty
            Dim _Fax As String = String.Empty
            Dim _EMail As String = String.Empty
            Dim _SitoWeb As String = String.Empty
            Dim _CodiceIva As String = String.Empty
            Dim _DatiBanca1 As String = String.Empty
            Dim _DatiBanca2 As String = String.Empty
            Dim _Iban1 As String = String.Empty
            Dim _Iban2 As String = String.Empty
            Dim _Iban3 As String = String.Empty
            Dim _Iban4 As String = String.Empty
            Dim _Iban5 As String = String.Empty
            Dim _Iban6 As String = String.Empty
            Dim _DatiEnel1 As String = String.Empty
            Dim _DatiEnel2 As String = String.Empty
            ' Starts at 1, so a file with no ITCurriculum node still checks Yes.
            Dim _ChkPrezziario As Integer = 1
            ' Set True only when one of the two Load calls succeeds; it picks between reading the
            ' XML and copying from the profile form.
            Dim _PrimoAccesso As Boolean = False
            Try
                ' This is the same path that SaveButton_Click writes, so a saved record is found
                ' here first.
                xmlDoc.Load(AppContext.Registry().Settings().CompanyFilePath)
                _PrimoAccesso = True
            Catch
                Try
                    ' If this fallback fails as well, no message is shown; the flag stays False
                    ' and the profile-form branch runs.
                    xmlDoc.Load(DatiAziendaPath)
                    _PrimoAccesso = True
                Catch
                End Try
            End Try
            If _PrimoAccesso = True Then
                Dim xmlNodeInfo As XmlNodeList
                ' Each matching node overwrites the locals, so with several ITCurriculum nodes the
                ' last one wins, and with none the boxes get empty strings.
                xmlNodeInfo = xmlDoc.DocumentElement.SelectNodes("/ITDatiAzienda/ITCurriculum")
                For Each xmlNode As XmlNode In xmlNodeInfo
                    ' A missing child element gives Nothing from SelectSingleNode, and reading
                    ' InnerText then throws into the outer catch, which shows the file-not-found
                    ' message. The save doubles each single quote (NormalizePath), so each pair is
                    ' halved first.
                    For Each child As XmlNode In xmlNode.ChildNodes
                        child.InnerText = child.InnerText.Replace("''", "'")
                    Next
                    ' The local names do not follow the elements they read. What keeps a
                    ' save-and-reload round trip intact is that each box below gets the element
                    ' its value is saved to; for example, ITStato goes to AndBox, and
                    ' SaveButton_Click writes AndBox back to ITStato.
                    _Azienda = xmlNode.SelectSingleNode("ITRagioneSociale").InnerText
                    _IndrizzoAzienda = (xmlNode.SelectSingleNode("ITIndirizzo").InnerText)
                    _CAP = (xmlNode.SelectSingleNode("ITCap").InnerText)
                    _Provincia = (xmlNode.SelectSingleNode("ItCitta").InnerText)
                    _Telefono = (xmlNode.SelectSingleNode("ITStato").InnerText)
                    _Fax = (xmlNode.SelectSingleNode("ITTelefono").InnerText)
                    _EMail = (xmlNode.SelectSingleNode("ITFax").InnerText)
                    _SitoWeb = (xmlNode.SelectSingleNode("EMail").InnerText)
                    _CodiceIva = (xmlNode.SelectSingleNode("ITSito").InnerText)
                    _DatiBanca1 = (xmlNode.SelectSingleNode("ITPartitaIVA").InnerText)
                    _DatiBanca2 = (xmlNode.SelectSingleNode("ITBancaId").InnerText)
                    _Iban1 = (xmlNode.SelectSingleNode("ITBanca").InnerText)
                    _Iban2 = (xmlNode.SelectSingleNode("ITAgenzia").InnerText)
                    _Iban3 = (xmlNode.SelectSingleNode("ITIban").InnerText)
                    _Iban4 = (xmlNode.SelectSingleNode("ITBic").InnerText)
                    _Iban5 = (xmlNode.SelectSingleNode("ITIban1").InnerText)
                    _Iban6 = (xmlNode.SelectSingleNode("ITIban2").InnerText)
                    _DatiEnel1 = (xmlNode.SelectSingleNode("ITIban3").InnerText)
                    _DatiEnel2 = (xmlNode.SelectSingleNode("ITPresenzaEnel").InnerText)
                    ' The file holds "1" or "0" as written by the save; text that CInt cannot
                    ' convert throws into the outer catch.
                    _ChkPrezziario = CInt(xmlNode.SelectSingleNode("ChkPrezziario").InnerText)
                Next

                IsBox.Text = _Azienda
                OnBox.Text = _IndrizzoAzienda
                OrBox.Text = _CAP
                AddBox.Text = _Provincia
                AndBox.Text = _Telefono
                DdzBox.Text = _Fax
                DeaBox.Text = _EMail
                DebBox.Text = _SitoWeb
                DecBox.Text = _CodiceIva
                DedBox.Text = _DatiBanca1
                DefBox.Text = _DatiBanca2
                DefTextBox.Text = _Iban1
                DegBox.Text = _Iban2
                DehBox.Text = _Iban3
                DeiBox.Text = _Iban4
                DejBox.Text = _Iban5
                DekTextBox.Text = _Iban6
                DemBox.Text = _DatiEnel1
                DemInputBox.Text = _DatiEnel2
                YesOption.Checked = _ChkPrezziario
                ' 1 checks Yes, and any other number checks No. The CheckedChanged handlers then
                ' clear the opposite option.
                If _ChkPrezziario = 1 Then
                    YesOption.Checked = True
                Else
                    NoOption.Checked = True
                End If
            Else
                ' The profile form is shown and at once hidden before its fields are read. Only
                ' five boxes are filled from it, and the rest keep their designer values.
                AppContext.Registry().CompanyProfileForm().Show()
                AppContext.Registry().CompanyProfileForm().Visible = False

                ' VB compares Nothing as equal to an empty string, so a Nothing Text also leaves
                ' the box empty; each If therefore copies the text or blanks the box.
                If AppContext.Registry().CompanyProfileForm().SCaziendaRagSoc.Text <> String.Empty Then
                    IsBox.Text = AppContext.Registry().CompanyProfileForm().SCaziendaRagSoc.Text
                Else
                    IsBox.Text = String.Empty
                End If

                If AppContext.Registry().CompanyProfileForm().SCIndirizzo.Text <> String.Empty Then
                    OnBox.Text = AppContext.Registry().CompanyProfileForm().SCIndirizzo.Text
                Else
                    OnBox.Text = String.Empty
                End If

                If AppContext.Registry().CompanyProfileForm().SCTelefono.Text <> String.Empty Then
                    OrBox.Text = AppContext.Registry().CompanyProfileForm().SCTelefono.Text
                Else
                    OrBox.Text = String.Empty
                End If

                If AppContext.Registry().CompanyProfileForm().ScCap.Text <> String.Empty Then
                    AndBox.Text = AppContext.Registry().CompanyProfileForm().ScCap.Text
                Else
                    AndBox.Text = String.Empty
                End If

                If AppContext.Registry().CompanyProfileForm().ScBanca1.Text <> String.Empty Then
                    DecBox.Text = AppContext.Registry().CompanyProfileForm().ScBanca1.Text
                Else
                    DecBox.Text = String.Empty
                End If
            End If
        Catch
            ' Each failure is reported three ways: a message box, ActivationState's log, and
            ' ErrorLogger.yw with True.
            MessageBox.Show("Errore: File non trovato.")
            Dim messaggio As String = "Errore: File non trovato." & vbCrLf & "Form: " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.yw(messaggio, True)
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub YesOption_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles YesOption.CheckedChanged
        ' Only the option being checked clears the other; clearing on the uncheck too would leave
        ' both options empty.
        If YesOption.Checked Then NoOption.Checked = False
    End Sub

    Private Sub NoOption_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles NoOption.CheckedChanged
        If NoOption.Checked Then YesOption.Checked = False
    End Sub

    ''' <summary>
    ''' Validates the boxes, writes the file, then submits the row. An early Exit Sub leaves both
    ''' the file and the submission untouched.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Try
            ' The columns follow the element names written below (WWW is the submission's name for
            ' ITSito), and the single row is what is submitted after the file is saved.
            Dim dtAziende As New DataTable("ITDatiAzienda")
            dtAziende.Columns.Add("ITRagioneSociale")
            dtAziende.Columns.Add("ITIndirizzo")
            dtAziende.Columns.Add("ITCap")
            dtAziende.Columns.Add("ItCitta")
            dtAziende.Columns.Add("ITStato")
            dtAziende.Columns.Add("ITTelefono")
            dtAziende.Columns.Add("ITFax")
            dtAziende.Columns.Add("EMail")
            dtAziende.Columns.Add("WWW")
            dtAziende.Columns.Add("ITPartitaIVA")
            dtAziende.Columns.Add("ITBancaId")
            dtAziende.Columns.Add("ITBanca")
            dtAziende.Columns.Add("ITAgenzia")
            dtAziende.Columns.Add("ITIban")
            dtAziende.Columns.Add("ITBic")
            dtAziende.Columns.Add("ITIban1")
            dtAziende.Columns.Add("ITIban2")
            dtAziende.Columns.Add("ITIban3")
            dtAziende.Columns.Add("ITPresenzaEnel")
            dtAziende.Columns.Add("ChkPrezziario")

            ' Values pass through NormalizePath, so quotes are doubled and backslashes become
            ' slashes in the row as well as in the file.
            Dim riga As DataRow = dtAziende.NewRow()
            riga("ITRagioneSociale") = NormalizePath(IsBox.Text)
            riga("ITIndirizzo") = NormalizePath(OnBox.Text)
            riga("ITCap") = NormalizePath(OrBox.Text)
            riga("ItCitta") = NormalizePath(AddBox.Text)
            riga("ITStato") = NormalizePath(AndBox.Text)
            riga("ITTelefono") = NormalizePath(DdzBox.Text)
            riga("ITFax") = NormalizePath(DeaBox.Text)
            riga("EMail") = NormalizePath(DebBox.Text)
            riga("WWW") = NormalizePath(DecBox.Text)
            riga("ITPartitaIVA") = NormalizePath(DedBox.Text)
            riga("ITBancaId") = NormalizePath(DefBox.Text)
            riga("ITBanca") = NormalizePath(DefTextBox.Text)
            riga("ITAgenzia") = NormalizePath(DegBox.Text)
            riga("ITIban") = NormalizePath(DehBox.Text)
            riga("ITBic") = NormalizePath(DeiBox.Text)
            riga("ITIban1") = NormalizePath(DejBox.Text)
            riga("ITIban2") = NormalizePath(DekTextBox.Text)
            riga("ITIban3") = NormalizePath(DemBox.Text)
            riga("ITPresenzaEnel") = NormalizePath(DemInputBox.Text)
            ' The flag is stored as 1 or 0, the same pair that MainForm_Load reads back with CInt.
            If YesOption.Checked = True Then
                riga("ChkPrezziario") = 1
            Else
                riga("ChkPrezziario") = 0
            End If

            ' In VB, Or and And do not short-circuit, so IsProvinceCode and IsPostcode both run
            ' every time and every condition below is fully evaluated.
            Dim Provincia As Boolean = False
            Dim CAP As Boolean = False

            ' The province passes if either IsProvinceCode or IsPostcode accepts it. riga keeps the
            ' text as typed, while OnBox is uppercased on screen.
            Provincia = ActivationState.IsProvinceCode(riga("ITIndirizzo")) Or ActivationState.IsPostcode(riga("ITIndirizzo"))
            If Provincia = True Then
                ' Mette automaticamente in maiuscolo
                OnBox.Text = OnBox.Text.ToUpper
            End If

            ' The postcode is checked on the row value from OrBox.
            CAP = ActivationState.IsPostcode(riga("ITCap"))

            ' Non-empty but invalid input is rejected here. Empty input is allowed through to the
            ' checks below.
            If riga("ITIndirizzo") <> String.Empty And Provincia = False Then
                MsgBox("Errore: Il codice della Provincia non è Valido", MsgBoxStyle.Critical, "Verifica Dati")
                Exit Sub
            End If

            If riga("ITCap") <> String.Empty And CAP = False Then
                MsgBox("Errore: Il codice del CAP non è Valido", MsgBoxStyle.Critical, "Verifica Dati")
                Exit Sub
            End If

            ' Any non-empty invalid ITCap has already exited, so reaching here with CAP False
            ' means the postcode box was empty.
            If CAP = False Then
                If riga("ITIndirizzo") = String.Empty Then
                    MsgBox("Inserisci la città", MsgBoxStyle.Critical, "Verifica Dati")
                    Exit Sub
                Else
                    If Provincia = True Then
                        ' OnBox's value stands in for the missing postcode. Say OrBox is empty and
                        ' OnBox holds text that passed the province check: the row's ITCap takes
                        ' that text as typed, and OrBox takes OnBox's uppercased text, which is
                        ' what the file gets.
                        riga("ITCap") = riga("ITIndirizzo")
                        OrBox.Text = OnBox.Text
                    Else
                        MsgBox("Errore: Il codice della Provincia non è Valido", MsgBoxStyle.Critical, "Verifica Dati")
                        Exit Sub
                    End If
                End If
            End If

            ' The row is added only after every check above has passed, so the submitted table
            ' never holds rejected input.
            dtAziende.Rows.Add(riga)

            ' This test reads the boxes, not the row, so an OrBox filled from OnBox above counts
            ' as filled. If any of the nine is empty, nothing is written or submitted.
            If IsBox.Text = String.Empty _
            Or OrBox.Text = String.Empty _
            Or AndBox.Text = String.Empty _
            Or DeaBox.Text = String.Empty _
            Or DdzBox.Text = String.Empty _
            Or DebBox.Text = String.Empty _
            Or DecBox.Text = String.Empty _
            Or AddBox.Text = String.Empty _
            Or DefBox.Text = String.Empty Then
                MessageBox.Show("Uno o più campi risultano vuoti")
            Else
                ' The writer creates or overwrites the file at CompanyFilePath in UTF-8, replacing
                ' the whole earlier record.
                Dim writer As XmlTextWriter = New XmlTextWriter(AppContext.Registry().Settings().CompanyFilePath, System.Text.Encoding.UTF8)
                ' Passing True adds standalone="yes" to the XML declaration.
                writer.WriteStartDocument(True)
                writer.Formatting = Formatting.Indented
                writer.Indentation = 2

                'creazione nodo padre
                writer.WriteStartElement("ITDatiAzienda")
                ' The record sits in ITCurriculum, where the load looks for it.
                writer.WriteStartElement("ITCurriculum")

                'nodo figlio inserimento dati
                Dim valRagioneSociale As Object = NormalizePath(IsBox.Text)
                ' These values are read again from the boxes rather than from riga, so the
                ' uppercased OnBox and the filled-in OrBox reach the file.
                Dim valIndirizzo As Object = NormalizePath(OnBox.Text)
                Dim valCap As Object = NormalizePath(OrBox.Text)
                Dim valCitta As Object = NormalizePath(AddBox.Text)
                Dim valStato As Object = NormalizePath(AndBox.Text)
                Dim valTelefono As Object = NormalizePath(DdzBox.Text)
                Dim valFax As Object = NormalizePath(DeaBox.Text)
                Dim valEMail As Object = NormalizePath(DebBox.Text)
                Dim valWww As Object = NormalizePath(DecBox.Text)
                Dim valPartitaIva As Object = NormalizePath(DedBox.Text)
                Dim valBancaId As Object = NormalizePath(DefBox.Text)
                Dim valBanca As Object = NormalizePath(DefTextBox.Text)
                Dim valAgenzia As Object = NormalizePath(DegBox.Text)
                Dim valIban As Object = NormalizePath(DehBox.Text)
                Dim valBic As Object = NormalizePath(DeiBox.Text)
                Dim valIban1 As Object = NormalizePath(DejBox.Text)
                Dim valIban2 As Object = NormalizePath(DekTextBox.Text)
                Dim valIban3 As Object = NormalizePath(DemBox.Text)
                Dim valPresenzaEnel As Object = NormalizePath(DemInputBox.Text)
                Dim ChkPrezziario As Object
                If YesOption.Checked = True Then
                    ' Written as "1" or "0"; on load, 1 checks Yes and anything else checks No.
                    ChkPrezziario = 1
                Else
                    ChkPrezziario = 0
                End If

                writer.WriteStartElement("ITRagioneSociale")
                writer.WriteString(valRagioneSociale) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITIndirizzo")
                writer.WriteString(valIndirizzo) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITCap")
                writer.WriteString(valCap) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ItCitta")
                writer.WriteString(valCitta) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITStato")
                writer.WriteString(valStato) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITTelefono")
                writer.WriteString(valTelefono) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITFax")
                writer.WriteString(valFax) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("EMail")
                writer.WriteString(valEMail) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITSito")
                writer.WriteString(valWww) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITPartitaIVA")
                writer.WriteString(valPartitaIva) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITBancaId")
                writer.WriteString(valBancaId) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITBanca")
                writer.WriteString(valBanca) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITAgenzia")
                writer.WriteString(valAgenzia) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITIban")
                writer.WriteString(valIban) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITBic")
                writer.WriteString(valBic) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITIban1")
                writer.WriteString(valIban1) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITIban2")
                writer.WriteString(valIban2) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITIban3")
                writer.WriteString(valIban3) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ITPresenzaEnel")
                writer.WriteString(valPresenzaEnel) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteStartElement("ChkPrezziario")
                writer.WriteString(ChkPrezziario) 'caricamento dati
                writer.WriteEndElement() 'chiusura nodo dati

                writer.WriteEndElement() 'chiusura ITCurriculum
                writer.WriteEndElement() 'chiusura nodo padre

                'salvataggio documento e chiusura
                writer.WriteEndDocument()
                ' Close flushes and releases the file before the submission below, so the file is
                ' saved whatever the submission replies.
                writer.Close()

                ' Split returns a single piece when the reply lacks the separator, and index 1
                ' then throws into the catch below, which shows the "file not found" message.
                Dim messaggio As String = Split(ErrorLogger.yw(dtAziende), Constants.mi)(1)
                ' The first two replies close the form. The third and any other reply leave it
                ' open, with the file already rewritten.
                If messaggio = ErrorLogger.yj Then
                    MessageBox.Show("Dati Inseriti correttamente." & Environment.NewLine & "Verrai disconnesso dal vecchio Account")
                    Me.Close()
                ElseIf messaggio = ErrorLogger.yk Then
                    MessageBox.Show("Dati Inseriti correttamente." & Environment.NewLine & "Effettuerai il passaggio" & Environment.NewLine & "Verrai disconnesso dal vecchio Account")
                    Me.Close()
                ElseIf messaggio = ErrorLogger.yl Then
                    MessageBox.Show("Account già esistente" & Environment.NewLine & "Verrai disconnesso dal vecchio Account")
                Else
                    MessageBox.Show("Account rifiutato")
                End If
            End If
        Catch
            ' Catches failures from the writer, the split and the validation calls alike, with the
            ' same logging as MainForm_Load.
            MessageBox.Show("Errore: File non trovato.")
            Dim messaggio As String = "Errore: File non trovato." & vbCrLf & "Form: " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.yw(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for storage: each single quote is doubled and each backslash becomes a slash.
    ''' For example, Dell'Orto\A is saved as Dell''Orto/A and reads back as Dell'Orto/A, because the
    ''' load halves quotes but does not turn slashes back.
    ''' </summary>
    Public Function NormalizePath(ByVal valore As String) As Object
        If valore.Contains("'") Then
            valore = valore.Replace("'", "''")
        End If

        If valore.Contains("\") Then
            ' The Contains tests only skip work; Replace would give the same result without them.
            valore = valore.Replace("\"c, "/"c)
        End If

        Return valore
    End Function

End Class
