Partial Public NotInheritable Class GridEditorForm

    ' The grid and page header as the main window's page commands name them
    ' (AppContext.Instance.CentralForm).
    Friend ReadOnly Property Grid As DataGridView
        Get
            ' Each getter returns the control reference itself, so any text or value set through
            ' Grid or the other names below appears on the form at once.
            Return Box2
        End Get
    End Property
    ''' <summary>
    ''' These names only forward to controls. No property stores anything, and none can replace the
    ''' control it returns.
    ''' </summary>
    Friend ReadOnly Property DescriptionLabel As Label
        Get
            Return Etichetta26
        End Get
    End Property
    Friend ReadOnly Property PageNumberLabel As Label
        Get
            Return Etichetta5_1
        End Get
    End Property
    Friend ReadOnly Property DatePicker As DateTimePicker
        Get
            ' DatePicker is the only DateTimePicker here. The seven text names after it each map
            ' to a different TextBox.
            Return Tazzanera
        End Get
    End Property
    Friend ReadOnly Property Section3Text As TextBox
        Get
            Return BoxDama
        End Get
    End Property
    Friend ReadOnly Property Section4Text As TextBox
        Get
            Return BoxDamaN
        End Get
    End Property
    Friend ReadOnly Property PhaseText As TextBox
        Get
            Return BoxDamaP
        End Get
    End Property
    Friend ReadOnly Property SubPhaseText As TextBox
        Get
            Return BoxDamaR
        End Get
    End Property
    Friend ReadOnly Property UserText As TextBox
        Get
            Return BoxDitta
        End Get
    End Property
    Friend ReadOnly Property CurrencyText As TextBox
        Get
            Return BoxRadice
        End Get
    End Property
    Friend ReadOnly Property RateText As TextBox
        Get
            Return BoxReferencePr
        End Get
    End Property
    Friend ReadOnly Property PriceOnIndicator As PictureBox
        Get
            ' PriceOnIndicator and PriceOffIndicator return two separate PictureBox controls, so
            ' each can be shown or hidden independently of the other.
            Return PictureFase
        End Get
    End Property
    Friend ReadOnly Property PriceOffIndicator As PictureBox
        Get
            Return PicturePercentHistoric
        End Get
    End Property
    Friend ReadOnly Property ChangeStateButton As Button
        Get
            ' ChangeStateButton hands out Thingy2 typed as Button, so callers can attach Click
            ' handlers or change Enabled through it.
            Return Thingy2
        End Get
    End Property

End Class
