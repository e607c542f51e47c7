' Declares the controls and working fields of a Windows Forms configuration window, as one part of
' a designer-generated partial form class. The WithEvents fields let event handlers attach through
' Handles clauses. The constructor builds the controls through InitializeComponent, and Dispose
' releases the component container before the base form.
Imports System.Xml
Imports System.Xml.Xpath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class ConfigurationForm
    Inherits Form

    'Richiesto da Progettazione Windows Form

    Friend WithEvents DNo As Button
    Friend WithEvents linguaaggio As Label
    Friend WithEvents lingua As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TreeViewSpecie As TreeView
    Friend WithEvents Button1 As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox2 As ComboBox
    ''' <summary>
    ''' Rely on the declared types, not the names: Button2, Button9 and Button10 are Labels, Button4
    ''' to Button7 are TextBoxes, TextBox1 and TextBox4 are Buttons, and Label5 and Label6 are
    ''' TextBoxes.
    ''' </summary>
    Friend WithEvents Button2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ToolTipEUR As System.Windows.Forms.ToolTip
    Friend WithEvents n130 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Button11 As System.Windows.Forms.Button

    ''' <summary>
    ''' VB runs this initializer before the constructor body, so this TreeView already exists when
    ''' InitializeComponent is called.
    ''' </summary>
    Private _resultTree As New TreeView
    Public Document As System.Xml.XPath.XPathDocument
    ''' <summary>
    ''' Each new form starts with this flag False and _awaitingFirstMatch True.
    ''' </summary>
    Private _isLoaded As Boolean = False
    Private _currentPath As String
    Private _awaitingFirstMatch As Boolean = True
    Private _lastFilePath As String
    Private _editingKey As String


    ''' <summary>
    ''' The declared controls stay Nothing until InitializeComponent runs, so any code added here
    ''' that touches them must come after that call.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione V/B.
        InitializeComponent()

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form still releases its own resources even if disposing the
        ' container throws.
        Try
            ' A False disposing value skips the managed container, and the Nothing check covers a
            ' form where no container was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
