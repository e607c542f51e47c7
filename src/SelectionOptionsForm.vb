''' <summary>
''' The two-way choice that MainForm2.ShowSelectionDialog reads before it lists the chapters.
''' </summary>
Public Class SelectionOptionsForm
    Inherits TwoOptionForm

    Public Sub New()
        MyBase.New("Selezione", "Capitoli", "Voci")
    End Sub

    Friend ReadOnly Property FirstOptionRadio As RadioButton
        Get
            Return FirstRadio
        End Get
    End Property

    Friend ReadOnly Property SecondOptionRadio As RadioButton
        Get
            Return SecondRadio
        End Get
    End Property

End Class
