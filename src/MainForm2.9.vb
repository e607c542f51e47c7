Partial Public NotInheritable Class MainForm2

    ' The licence data that ActivationState shows in the status bar. IsStartup is True while
    ' HandleLoad runs, so a missing key then ends the program.
    Public Shared IsStartup As Boolean
    ''' <summary>
    ''' These fields are Shared, so there is one copy for the whole program, readable before any
    ''' MainForm2 exists. The strings stay Nothing until assigned.
    ''' </summary>
    Public Shared LicenseKey As String
    Public Shared LicenseHolder As String
    ''' <summary>
    ''' ExpiryDate is kept as text, not as a Date, so no date parsing happens here.
    ''' </summary>
    Public Shared ExpiryDate As String
    Public Shared LicenseNote As String
    Public Shared VersionText As String
    ''' <summary>
    ''' SpecialMode starts False, like IsStartup, and nothing in this file sets either one.
    ''' </summary>
    Public Shared SpecialMode As Boolean
    Public Shared LogFilePath As String

    ' The connection texts that AboutForm shows.
    Public Shared ConnessioneXpress As String
    ''' <summary>
    ''' These are also Shared and stay Nothing until set, so AboutForm can read them without any
    ''' main-window instance.
    ''' </summary>
    Public Shared SegnalibroSorgente As String
    Public Shared ConnessioneSQLServer As String
    Public Shared ConnessioneEMail As String

    ' The recent-files items, under the names HandleLoad gives them.
    Friend ReadOnly Property CompanyLabel As ToolStripMenuItem
        Get
            ' CompanyLabel through EmailLabel return MenuItem43 to MenuItem47 in order. These are
            ' the same five items as TitleBox through CodeBox and Path1 through Path5, so text
            ' written under one name shows under all three.
            Return MenuItem43
        End Get
    End Property
    Friend ReadOnly Property AddressLabel As ToolStripMenuItem
        Get
            Return MenuItem44
        End Get
    End Property
    Friend ReadOnly Property CityLabel As ToolStripMenuItem
        Get
            Return MenuItem45
        End Get
    End Property
    Friend ReadOnly Property PhoneLabel As ToolStripMenuItem
        Get
            Return MenuItem46
        End Get
    End Property
    Friend ReadOnly Property EmailLabel As ToolStripMenuItem
        Get
            Return MenuItem47
        End Get
    End Property

    ' The recent-files items, as the open commands name them.
    Friend ReadOnly Property TitleBox As ToolStripMenuItem
        Get
            ' TitleBox is MenuItem43, the same item as CompanyLabel and Path1. The pairings run
            ' one to one down to CodeBox, EmailLabel and Path5, which all return MenuItem47.
            Return MenuItem43
        End Get
    End Property
    Friend ReadOnly Property SearchBox As ToolStripMenuItem
        Get
            Return MenuItem44
        End Get
    End Property
    Friend ReadOnly Property NameBox As ToolStripMenuItem
        Get
            Return MenuItem45
        End Get
    End Property
    Friend ReadOnly Property PathBox As ToolStripMenuItem
        Get
            Return MenuItem46
        End Get
    End Property
    Friend ReadOnly Property CodeBox As ToolStripMenuItem
        Get
            Return MenuItem47
        End Get
    End Property

    ' The linked-file commands, whose texts BrowseFile updates.
    Friend ReadOnly Property TXT_SALV_PREVENTIVO As ToolStripMenuItem
        Get
            ' MenuItem67 is also FeatureItem25 and MenuItem68 is also FeatureItem26, so these two
            ' items get their text from BrowseFile and their licence gating through the feature
            ' names.
            Return MenuItem67
        End Get
    End Property
    Friend ReadOnly Property TXT_DB As ToolStripMenuItem
        Get
            Return MenuItem68
        End Get
    End Property

    ' The status text and the wait window, as the .mdb opening names them.
    Friend ReadOnly Property ToolStripStatusLabel1 As ToolStripStatusLabel
        Get
            ' This is the same StatusLabel that ToolStripStatusLabel_Stato returns, so both names
            ' write one status text.
            Return StatusLabel
        End Get
    End Property
    Friend ReadOnly Property FormWaiting As SplashForm
        Get
            ' The property is read anew on every access, so it returns whatever
            ' AppContext.Forms.SplashForm holds at that moment rather than an instance fixed
            ' earlier.
            Return AppContext.Forms.SplashForm
        End Get
    End Property

    ' The View item that shows or hides the unit-price column.
    Friend ReadOnly Property ColumnToggleButton As ToolStripMenuItem
        Get
            ' ColumnToggleButton and ToggleUnitPriceMenuItem both return MenuItem54, which
            ' FeatureItem09 also returns. Changing Checked or Enabled under one name changes it
            ' under all three.
            Return MenuItem54
        End Get
    End Property
    Friend ReadOnly Property ToggleUnitPriceMenuItem As ToolStripMenuItem
        Get
            Return MenuItem54
        End Get
    End Property

    ' Set when the SAL grid has changes that are not saved yet.
    Public ChangesPending As Boolean

    ' "Scala il Listino Prezzi Percentualmente": the offer price change.
    Private Sub ShowPriceCalculator(ByVal sender As System.Object, ByVal e As EventArgs) Handles saveMenuItem.Click
        ' This handler is bound to saveMenuItem's Click. ShowDialog blocks input to the main
        ' window until the calculator is closed.
        AppContext.Forms.PriceCalculatorForm.ShowDialog()
    End Sub

    ' The licence-gated commands, under the names ActivationState gives them.
    Friend ReadOnly Property FeatureItem01 As ToolStripItem
        Get
            ' FeatureItem01 to FeatureItem35 give each gated command a numbered name typed as
            ' ToolStripItem, so toolbar buttons and menu items can be enabled or hidden alike. The
            ' numbers follow neither the MenuItem numbers nor any single order.
            Return Button01
        End Get
    End Property
    Friend ReadOnly Property FeatureItem02 As ToolStripItem
        Get
            ' mnFileApriIndice here and ApriIndiceToolStripMenuItem at FeatureItem33 are two
            ' separate items, so gating one leaves the other as it was.
            Return mnFileApriIndice
        End Get
    End Property
    Friend ReadOnly Property FeatureItem03 As ToolStripItem
        Get
            Return MenuItem48
        End Get
    End Property
    Friend ReadOnly Property FeatureItem04 As ToolStripItem
        Get
            Return FineToolStripMenuItem1
        End Get
    End Property
    Friend ReadOnly Property FeatureItem05 As ToolStripItem
        Get
            Return MenuItem49
        End Get
    End Property
    Friend ReadOnly Property FeatureItem06 As ToolStripItem
        Get
            Return MenuItem50
        End Get
    End Property
    Friend ReadOnly Property FeatureItem07 As ToolStripItem
        Get
            Return MenuItem51
        End Get
    End Property
    Friend ReadOnly Property FeatureItem08 As ToolStripItem
        Get
            Return MenuItem53
        End Get
    End Property
    Friend ReadOnly Property FeatureItem09 As ToolStripItem
        Get
            ' MenuItem54 is also the unit-price column toggle above.
            Return MenuItem54
        End Get
    End Property
    Friend ReadOnly Property FeatureItem10 As ToolStripItem
        Get
            Return MenuItem55
        End Get
    End Property
    Friend ReadOnly Property FeatureItem11 As ToolStripItem
        Get
            Return MenuItem56
        End Get
    End Property
    Friend ReadOnly Property FeatureItem12 As ToolStripItem
        Get
            Return MenuItem58
        End Get
    End Property
    Friend ReadOnly Property FeatureItem13 As ToolStripItem
        Get
            Return MenuItem63
        End Get
    End Property
    Friend ReadOnly Property FeatureItem14 As ToolStripItem
        Get
            Return MenuItem64
        End Get
    End Property
    Friend ReadOnly Property FeatureItem15 As ToolStripItem
        Get
            Return MenuItem65
        End Get
    End Property
    Friend ReadOnly Property FeatureItem16 As ToolStripItem
        Get
            ' FeatureItem16 to FeatureItem21 are the six mnCS items, one after another.
            Return mnCSCategorie
        End Get
    End Property
    Friend ReadOnly Property FeatureItem17 As ToolStripItem
        Get
            Return mnCSCopiaRis
        End Get
    End Property
    Friend ReadOnly Property FeatureItem18 As ToolStripItem
        Get
            Return mnCSSpostaVoci
        End Get
    End Property
    Friend ReadOnly Property FeatureItem19 As ToolStripItem
        Get
            Return mnCSComponi
        End Get
    End Property
    Friend ReadOnly Property FeatureItem20 As ToolStripItem
        Get
            Return mnCSAssociaNoRis
        End Get
    End Property
    Friend ReadOnly Property FeatureItem21 As ToolStripItem
        Get
            Return mnCSAggiornaFun
        End Get
    End Property
    Friend ReadOnly Property FeatureItem22 As ToolStripItem
        Get
            ' FeatureItem22 to FeatureItem24 cover the three mnStrum items.
            Return mnStrumReportUP
        End Get
    End Property
    Friend ReadOnly Property FeatureItem23 As ToolStripItem
        Get
            Return mnStrumSintesiUPJoint
        End Get
    End Property
    Friend ReadOnly Property FeatureItem24 As ToolStripItem
        Get
            Return mnStrumReportDwG
        End Get
    End Property
    Friend ReadOnly Property FeatureItem25 As ToolStripItem
        Get
            ' MenuItem67 here and MenuItem68 next are the linked-file commands that
            ' TXT_SALV_PREVENTIVO and TXT_DB return.
            Return MenuItem67
        End Get
    End Property
    Friend ReadOnly Property FeatureItem26 As ToolStripItem
        Get
            Return MenuItem68
        End Get
    End Property
    Friend ReadOnly Property FeatureItem27 As ToolStripItem
        Get
            ' From here the MenuItem numbers jump back and forth (66, 52, 69, 59, 60, 61), so find
            ' an item by its MenuItem name, not by counting.
            Return MenuItem66
        End Get
    End Property
    Friend ReadOnly Property FeatureItem28 As ToolStripItem
        Get
            Return MenuItem52
        End Get
    End Property
    Friend ReadOnly Property FeatureItem29 As ToolStripItem
        Get
            Return MenuItem69
        End Get
    End Property
    Friend ReadOnly Property FeatureItem30 As ToolStripItem
        Get
            Return MenuItem59
        End Get
    End Property
    Friend ReadOnly Property FeatureItem31 As ToolStripItem
        Get
            Return MenuItem60
        End Get
    End Property
    Friend ReadOnly Property FeatureItem32 As ToolStripItem
        Get
            Return MenuItem61
        End Get
    End Property
    Friend ReadOnly Property FeatureItem33 As ToolStripItem
        Get
            Return ApriIndiceToolStripMenuItem
        End Get
    End Property
    Friend ReadOnly Property FeatureItem34 As ToolStripItem
        Get
            Return mnExtraCrPrezzFromSelect
        End Get
    End Property
    Friend ReadOnly Property FeatureItem35 As ToolStripItem
        Get
            ' mnExtraImportExcel closes the list, and no gated name beyond FeatureItem35 is
            ' declared in this file.
            Return mnExtraImportExcel
        End Get
    End Property

End Class
