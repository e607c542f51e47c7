' Loads a price list from a ciphered XML file into a table of periods, then prorates a
' user-entered price over the days where the user's evaluation period overlaps each row's period.
' On load the file text is passed through Constants.XmlCipher.TestoCripta and parsed, and each
' /Prezziario/Elemento node is handed to Data.Aggiungi. The calculate button fills each row's
' Giorni and Prezzo columns and sums Prezzo into TotalTextBox. Every input's LostFocus clears the
' total, and the report button opens only when a total is present, so a report follows a
' calculation made with the current inputs.
Imports System.Xml
Imports System.IO
Imports System.Configuration
Imports System.Globalization


Public NotInheritable Class InterestCalculatorForm

    ''' <summary>
    ''' Holds one row per loaded period. The two date columns are switched to DateTime after being
    ''' added, which DataTable allows only while the columns hold no data, so this must stay in the
    ''' constructor before any row is added.
    ''' </summary>
    Public NotInheritable Class CalculationTable
        Public Table As New DataTable
        Sub New()

            Table.Columns.Add("TIPO", GetType(String))
            Table.Columns.Add("Codice Sorgente", GetType(String))
            Table.Columns.Add("Data Inizio", GetType(String))
            Table.Columns.Add("Data Fine", GetType(String))
            Table.Columns.Add("Base Mesi", GetType(String))
            Table.Columns.Add("Base Falda PRG", GetType(String))
            Table.Columns.Add("Base Falda Relativi", GetType(String))
            ' Giorni and Prezzo are written by the calculate handler, while the Base columns stay
            ' strings and are converted implicitly when used in arithmetic.
            Table.Columns.Add("Giorni", GetType(Integer))
            Table.Columns.Add("Prezzo", GetType(Double))
            Table.Columns("Data Inizio").DataType = System.Type.GetType("System.DateTime")
            Table.Columns("Data Fine").DataType = System.Type.GetType("System.DateTime")

        End Sub

    End Class

    ''' <summary>
    ''' The resolver is set to Nothing so the parser does not fetch external resources such as DTDs
    ''' while loading the decrypted text.
    ''' </summary>
    Dim xmldoc As New XmlDocument() With {.XmlResolver = Nothing}
    Public Data As CalculationTable = New CalculationTable()
    ''' <summary>
    ''' Gray hint shown in empty date boxes. The calculate handler treats a box still holding it as
    ''' missing, and the LostFocus handlers write the same literal back.
    ''' </summary>
    Private DatePlaceholder As String = "gg-mm-aaaa"
#Region "Funzioni_Date"

    ''' <summary>
    ''' Returns True when date a lies between b and c, both ends included, with the strings read by
    ''' CDate under the current culture. Example: 15-03-2020 between 01-03-2020 and 31-03-2020 gives
    ''' d1 = 1 and d2 = -1, so True.
    ''' </summary>
    Private Function DataMaggioreMinoreUguale(ByVal a As String, ByVal b As String, ByVal c As String)
        Dim xxx As Boolean = False
        Dim d1 As Integer = Date.Compare(CDate(a), CDate(b))
        Dim d2 As Integer = Date.Compare(CDate(a), CDate(c))

        If d1 >= 0 And d2 <= 0 Then xxx = True
        Return xxx
    End Function
    ''' <summary>
    ''' Returns the whole days from a to b, not counting both ends, or -1 when b precedes a. Moving
    ''' both dates back one day leaves the gap unchanged. Example: 01-01-2020 to 31-01-2020 gives
    ''' 30.
    ''' </summary>
    Private Function G_DiffGeneralizzata(ByVal a As String, ByVal b As String)
        Dim DiffGG As Integer = 0
        Dim d1 As Date = Convert.ToDateTime(a)
        Dim d2 As Date = Convert.ToDateTime(b)
        d1 = d1.AddDays(-1)
        d2 = d2.AddDays(-1)
        Dim diff As TimeSpan = d2.Subtract(d1)

        If Convert.ToInt32(diff.Days) >= 0 Then
            DiffGG = Convert.ToInt32(diff.Days)
        Else
            DiffGG = -1
        End If

        Return DiffGG

    End Function
    ''' <summary>
    ''' Counts the days shared by period A (a1..a2) and period B (b1..b2) by choosing which pair of
    ''' endpoints bounds the overlap. Branch order matters, since equal endpoints fall into the
    ''' first branch that matches.
    ''' </summary>
    Private Function AB_Intersezione(ByVal a1 As String, ByVal a2 As String, ByVal b1 As String, ByVal b2 As String)
        Dim DiffGG As Integer = 0

        Dim Adate1 As Date = Convert.ToDateTime(a1)
        Dim Adate2 As Date = Convert.ToDateTime(a2)
        Dim Bdate1 As Date = Convert.ToDateTime(b1)
        Dim Bdate2 As Date = Convert.ToDateTime(b2)

        ' No overlap when A ends before B starts or starts after B ends. Touching ends are not
        ' treated as disjoint; they reach a later branch that yields 0.
        If DateTime.Compare(Adate2, Bdate1) < 0 Or DateTime.Compare(Adate1, Bdate2) > 0 Then
            DiffGG = 0

        ElseIf DateTime.Compare(Adate1, Bdate1) <= 0 And DateTime.Compare(Adate2, Bdate2) >= 0 Then
            DiffGG = G_DiffGeneralizzata(b1, b2)
        ElseIf DateTime.Compare(Adate1, Bdate1) >= 0 And DateTime.Compare(Adate2, Bdate2) <= 0 Then
            DiffGG = G_DiffGeneralizzata(a1, a2)
        ElseIf DateTime.Compare(Adate1, Bdate1) <= 0 And DateTime.Compare(Adate2, Bdate2) <= 0 Then
            DiffGG = G_DiffGeneralizzata(b1, a2)
        ElseIf DateTime.Compare(Adate1, Bdate1) >= 0 And DateTime.Compare(Adate2, Bdate2) >= 0 Then
            DiffGG = G_DiffGeneralizzata(a1, b2)
        End If

        Return DiffGG
    End Function

    ''' <summary>
    ''' Reverses three dash-separated parts, so 25-12-2020 becomes 2020-12-25. Fewer than three
    ''' parts raises IndexOutOfRangeException.
    ''' </summary>
    Private Shared Function DataInv(ByVal a As String)

        Dim x = a.Split("-"c)(0)
        Dim y = a.Split("-"c)(1)
        Dim z = a.Split("-"c)(2)
        Return z + "-" + y + "-" + x

    End Function
#End Region

    Private Sub InterestCalculatorForm_Inizializza(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TT As String


        ' The file path comes from MainForm2, and an empty path closes the form before anything is
        ' read.
        Dim StringaFolder As String = MainForm2.RecordFilePath

        Dim NomeFile As String = Path.GetFileName(StringaFolder)
        SummaryTextBox.Text = "Analisi Prezzi "
        If StringaFolder = String.Empty Then MessageBox.Show("Apertura Analisi Prezzi " & Environment.NewLine & "File non definito. Procedura in chiusura.") : Me.Close() : Exit Sub
        ' The file text goes through TestoCripta with the profile value before parsing. If reading
        ' or parsing fails, the same file name is tried in the folder named by the Archivio
        ' setting under the startup path.
        Try
            TT = Constants.XmlCipher.TestoCripta(File.ReadAllText(StringaFolder), MainForm2.ProfileValue)
            xmldoc.LoadXml(TT)
        Catch ex As Exception
            Try
                Dim Percorso As String = ConfigurationManager.AppSettings("Archivio")
                Percorso = Path.Combine(Application.StartupPath, Percorso)

                StringaFolder = Path.Combine(Percorso, NomeFile)
                TT = Constants.XmlCipher.TestoCripta(File.ReadAllText(StringaFolder), MainForm2.ProfileValue)
                xmldoc.LoadXml(TT)

            Catch ex2 As Exception
                ' Shows the first failure's message, not the retry's, and stops loading before any
                ' row is added.
                MessageBox.Show("Apertura Analisi Prezzi " & Chr(13) & ex.Message)
                Exit Sub
            End Try
        End Try

        Dim xmlnodes As XmlNodeList

        ' When the root element is Prezziario and carries an Id attribute, its value replaces the
        ' default caption.
        xmlnodes = xmldoc.DocumentElement.SelectNodes("/Prezziario")

        For Each xmlnode0 As XmlElement In xmlnodes
            For Each xmlnode1 As XmlAttribute In xmlnode0.Attributes
                If xmlnode1.Name = "Id" Then SummaryTextBox.Text = xmlnode1.Value
            Next
        Next

        Dim xel As XmlNodeList
        xel = xmldoc.DocumentElement.SelectNodes("/Prezziario/Elemento")
        ' With no Elemento nodes the form is closed, but the method carries on, and the loop below
        ' then does nothing.
        If xel.Count = 0 Then
            MessageBox.Show("Non è possibile caricare dettaglio AnalisiPrezzi """ & SummaryTextBox.Text & """  : Percorso errato _Prezziario/ElencoArticoli/Elemento" & Environment.NewLine & Environment.NewLine & "Procedura in chiusura.")
            Me.Close()
        End If
        Dim xmldocR As XmlNode
        ' Each Elemento node is handed to Data.Aggiungi in document order.
        For Each xmldocR In xel
            Data.Aggiungi(xmldocR)
        Next

        ReferenceTextBox.Select()

    End Sub

    Private Sub StartDateTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateTextBox.GotFocus
        If StartDateTextBox.Text = DatePlaceholder Then
            StartDateTextBox.Text = String.Empty
            StartDateTextBox.ForeColor = Color.Black
        End If

    End Sub
    Private Sub StartDateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateTextBox.LostFocus
        Dim TData As Date
        Dim Check As Boolean = False

        ' A box left empty or holding a date that does not match dd-MM-yyyy falls back to the
        ' placeholder in gray.
        If StartDateTextBox.Text <> "" Then
            If IsDate(StartDateTextBox.Text) Then
                ' The provider is Nothing, so the current culture applies. The text is rewritten
                ' in the same dd-MM-yyyy form, which CDate reads back later.
                If Date.TryParseExact(StartDateTextBox.Text, "dd-MM-yyyy", Nothing, Nothing, TData) Then
                    StartDateTextBox.Text = TData.ToString("dd-MM-yyyy")
                    Check = True
                End If
            End If
        End If
        If Not Check Then
            StartDateTextBox.Text = "gg-mm-aaaa"
            StartDateTextBox.ForeColor = Color.Gray
        End If
        ' Clearing the total keeps OpenReportButton from opening a result computed from older
        ' dates.
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub EndDateTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateTextBox.GotFocus
        If EndDateTextBox.Text = DatePlaceholder Then
            EndDateTextBox.Text = String.Empty
            EndDateTextBox.ForeColor = Color.Black
        End If

    End Sub
    Private Sub EndDateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateTextBox.LostFocus
        Dim TData As Date
        Dim Check As Boolean = False

        If EndDateTextBox.Text <> "" Then
            If IsDate(EndDateTextBox.Text) Then
                If Date.TryParseExact(EndDateTextBox.Text, "dd-MM-yyyy", Nothing, Nothing, TData) Then
                    EndDateTextBox.Text = TData.ToString("dd-MM-yyyy")
                    Check = True
                End If
            End If
        End If
        If Not Check Then
            EndDateTextBox.Text = "gg-mm-aaaa"
            EndDateTextBox.ForeColor = Color.Gray
        End If
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub B_esegui_on_click(ByVal sender As Object, ByVal e As EventArgs) Handles CalculateButton.Click
        Dim rialzo As Double = 0
        Dim Controllo As Boolean = False

        ' Checks fields in order and reports only the first empty one. A date box still showing
        ' the placeholder counts as empty.
        If ReferenceTextBox.Text = "" Then
            MessageBox.Show("Inserire Indice Cellulare", "Avviso")
        ElseIf DescriptionTextBox.Text = "" Then
            MessageBox.Show("Inserire Indice Progettazione", "Avviso")
        ElseIf CategoryTextBox.Text = "" Then
            MessageBox.Show("Inserire Indice Provinciale", "Avviso")
        ElseIf FilePathTextBox.Text = "" Then
            MessageBox.Show("Inserire Codice Analisi Prezzo Relativo", "Avviso")
        ElseIf AmountTextBox.Text = "" Then
            MessageBox.Show("Inserire Prezzo di riferimento", "Avviso")
        ElseIf RateTextBox.Text = "" Then
            MessageBox.Show("Inserire Prezzo da rialzare", "Avviso")
        ElseIf StartDateTextBox.Text = DatePlaceholder Then
            MessageBox.Show("Inserire data inizio periodo valutazione", "Avviso")
        ElseIf EndDateTextBox.Text = DatePlaceholder Then
            MessageBox.Show("Inserire data fine periodo valutazione", "Avviso")
        Else
            Controllo = True
        End If

        If Controllo Then
            Controllo = True
            Try
                ' The parse only validates. Currency style accepts the symbol and grouping that
                ' FormatCurrency added on LostFocus.
                Double.Parse(AmountTextBox.Text, NumberStyles.Currency)
            Catch ex As Exception
                AmountTextBox.Text = "Input Errato"
                Controllo = False
            End Try
            Try
                Double.Parse(RateTextBox.Text, NumberStyles.Currency)
            Catch ex As Exception
                RateTextBox.Text = "Input Errato"
                Controllo = False
            End Try
            ' Start must be strictly before end, so equal dates are rejected.
            If CDate(StartDateTextBox.Text) >= CDate(EndDateTextBox.Text) Then
                MessageBox.Show("Periodo valutazione errato", "Attenzione")
                Controllo = False
            End If
            If Controllo Then
                For Each dtr As DataRow In Data.Table.Rows
                    ' Row dates are DateTime values converted to strings here and parsed back
                    ' inside AB_Intersezione under the current culture.
                    dtr("Giorni") = AB_Intersezione(StartDateTextBox.Text, EndDateTextBox.Text, dtr("Data Inizio"), dtr("Data Fine"))

                    ' Prezzo prorates the rate times the row's Base Falda Relativi over a 365-day
                    ' year. Example: 1000 * 0.05 * 73 / 365 = 10.
                    dtr("Prezzo") = (RateTextBox.Text * dtr("Base Falda Relativi")) * dtr("Giorni") / 365

                    rialzo += dtr("Prezzo")
                Next
                ' The sum is turned to text first and then formatted as currency for the current
                ' culture.
                TotalTextBox.Text = rialzo.ToString
                TotalTextBox.Text = FormatCurrency(TotalTextBox.Text)

            End If
        End If
    End Sub

    Private Sub ReloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadButton.Click
        Data.Trasferisci()
    End Sub

    ''' <summary>
    ''' A parsable amount is rewritten in currency format; anything else becomes Input Errato. That
    ''' text is not empty, so it passes the empty check in the calculate handler and then fails the
    ''' parse there.
    ''' </summary>
    Private Sub AmountTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountTextBox.LostFocus
        If AmountTextBox.Text <> String.Empty Then
            Try
                Double.Parse(AmountTextBox.Text, NumberStyles.Currency)
                AmountTextBox.Text = FormatCurrency(AmountTextBox.Text)
            Catch ex As Exception
                AmountTextBox.Text = "Input Errato"
            End Try
        End If
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub RateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateTextBox.LostFocus
        If RateTextBox.Text <> String.Empty Then
            Try
                Double.Parse(RateTextBox.Text, NumberStyles.Currency)
                RateTextBox.Text = FormatCurrency(RateTextBox.Text)
            Catch ex As Exception
                RateTextBox.Text = "Input Errato"
            End Try
        End If
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub OpenReportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenReportButton.Click
        ' An empty total means no calculation has run since the last input change.
        If TotalTextBox.Text <> String.Empty Then
            AppContext.Forms.CompositoreRicalcoli.Show()
        End If
    End Sub
    ''' <summary>
    ''' This handler and the three below only clear the total, so a stale result cannot be opened.
    ''' </summary>
    Private Sub ReferenceTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenceTextBox.LostFocus
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub DescriptionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.LostFocus
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub CategoryTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CategoryTextBox.LostFocus
        TotalTextBox.Text = String.Empty
    End Sub
    Private Sub FilePathTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilePathTextBox.LostFocus
        TotalTextBox.Text = String.Empty
    End Sub
End Class
