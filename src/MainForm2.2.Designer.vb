Partial Public NotInheritable Class MainForm2
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	Friend WithEvents MenuItem01 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem02 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem03 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Separator01 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MenuItem04 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem05 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem06 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem79 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem08 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem09 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Separator02 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
	Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
	Friend WithEvents Button01 As System.Windows.Forms.ToolStripButton
	Friend WithEvents Button02 As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
	Friend WithEvents Button03 As System.Windows.Forms.ToolStripButton
	Friend WithEvents Button04 As System.Windows.Forms.ToolStripButton
	Friend WithEvents Separator03 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Separator04 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MenuItem75 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Separator05 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Separator06 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
	Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem20 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem21 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem76 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem77 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem27 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem28 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem29 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem30 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem31 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem32 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem33 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem34 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem78 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem36 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem37 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem38 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem39 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem40 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem80 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItem42 As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
