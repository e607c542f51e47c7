''' <summary>
''' Centres the form on the primary screen at a fixed 650 by 410 size when it loads, then clears the
''' message label. It exposes that one label under two property names.
''' </summary>
Public Class SplashForm

    Private Sub WaitForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failure while sizing or placing is ignored, so the form still loads at its default
        ' position.
        Try
            Me.Width = 650
            Me.Height = 410
            Dim WidthScreen As Integer = GetCurrentScreen.Screen.Bounds.Size.Width
            Dim HeightScreen As Integer = GetCurrentScreen.Screen.Bounds.Size.Height
            ' With a 1920 by 1080 screen, x is 960 minus 325, giving 635, and y is 540 minus 205,
            ' giving 335.
            Dim x As Integer = (WidthScreen / 2) - (Me.Width / 2)
            Dim y As Integer = (HeightScreen / 2) - (Me.Height / 2)
            Me.Location = New Point(x, y)
            MessageLabel.Text = String.Empty
        Catch
        End Try
    End Sub

    ''' <summary>The screen the form is centred on.</summary>
    Private ReadOnly Property GetCurrentScreen As Microsoft.VisualBasic.Devices.Computer
        Get
            ' My.Computer.Screen is the primary screen.
            Return My.Computer
        End Get
    End Property

    ' The progress text, as the loaders name it.
    Friend ReadOnly Property StatusLabel As Label
        Get
            Return MessageLabel
        End Get
    End Property
    ''' <summary>
    ''' This returns the same label as StatusLabel, so text set through either shows in one place.
    ''' </summary>
    Friend ReadOnly Property ProgressLabel As Label
        Get
            Return MessageLabel
        End Get
    End Property

    Private Sub WaitForm1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
    End Sub

End Class
