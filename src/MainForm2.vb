' Declares the controls held by a sealed Windows Forms form as fields: its menu items, one toolbar
' button, one separator and one label. Each field uses WithEvents, so any method with a matching
' Handles clause is wired to that control's events whenever the field is assigned.
Partial Public NotInheritable Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Each field starts as Nothing. Reassigning a WithEvents field detaches its handlers from the
    ''' old object and attaches them to the new one, so replacing an item at run time keeps its
    ''' Handles methods working.
    ''' </summary>
    Friend WithEvents MenuItem49 As ToolStripMenuItem
    Friend WithEvents mnView As ToolStripMenuItem
    Friend WithEvents MenuItem50 As ToolStripMenuItem
    Friend WithEvents MenuItem51 As ToolStripMenuItem
    Friend WithEvents MenuItem52 As ToolStripMenuItem
    Friend WithEvents ApriIndiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuItem53 As ToolStripMenuItem
    Friend WithEvents MenuItem54 As ToolStripMenuItem
    Friend WithEvents MenuItem56 As ToolStripMenuItem
    Friend WithEvents MenuItem66 As ToolStripMenuItem
    Friend WithEvents MenuItem55 As ToolStripMenuItem
    Friend WithEvents MenuItem57 As ToolStripMenuItem
    Friend WithEvents MenuItem58 As ToolStripMenuItem
    Friend WithEvents MenuItem59 As ToolStripMenuItem
    Friend WithEvents MenuItem60 As ToolStripMenuItem
    Friend WithEvents MenuItem61 As ToolStripMenuItem
    Friend WithEvents MenuItem62 As ToolStripMenuItem
    Friend WithEvents MenuItem63 As ToolStripMenuItem
    Friend WithEvents MenuItem64 As ToolStripMenuItem
    Friend WithEvents MenuItem65 As ToolStripMenuItem
    ''' <summary>
    ''' Unlike the items around it, StatusLabel2 is a Control-derived Label rather than a
    ''' ToolStripItem.
    ''' </summary>
    Friend WithEvents StatusLabel2 As Label
    Friend WithEvents MenuItem48 As ToolStripMenuItem
    Friend WithEvents mnCSCategorie As ToolStripMenuItem
    Friend WithEvents mnCSAssociaNoRis As ToolStripMenuItem
    Friend WithEvents mnCSCopiaRis As ToolStripMenuItem
    Friend WithEvents MenuItem43 As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider, so WithEvents here matters only for the events
    ''' common to every ToolStripItem.
    ''' </summary>
    Friend WithEvents Separator07 As ToolStripSeparator
    Friend WithEvents MenuItem44 As ToolStripMenuItem
    Friend WithEvents MenuItem45 As ToolStripMenuItem
    Friend WithEvents MenuItem46 As ToolStripMenuItem
    Friend WithEvents MenuItem47 As ToolStripMenuItem
    ''' <summary>
    ''' As a ToolStripButton, this raises Click like the menu items and can also toggle its Checked
    ''' state through CheckOnClick.
    ''' </summary>
    Friend WithEvents ToolbarButton As ToolStripButton
    Friend WithEvents mnCSSpostaVoci As ToolStripMenuItem
    Friend WithEvents mnCSComponi As ToolStripMenuItem
    Friend WithEvents mnCSAggiornaFun As ToolStripMenuItem
    Friend WithEvents MenuItem70 As ToolStripMenuItem
    Friend WithEvents MenuItem71 As ToolStripMenuItem
    Friend WithEvents mnStrumReportUP As ToolStripMenuItem
    Friend WithEvents mnStrumSintesiUPJoint As ToolStripMenuItem
    Friend WithEvents mnStrumReportDwG As ToolStripMenuItem
    Friend WithEvents MenuItem67 As ToolStripMenuItem
    Friend WithEvents MenuItem68 As ToolStripMenuItem
    Friend WithEvents mnExtraCrPrezzFromSelect As ToolStripMenuItem
    Friend WithEvents mnExtraImportExcel As ToolStripMenuItem
    Friend WithEvents mnFileApriIndice As ToolStripMenuItem
    Friend WithEvents MenuItem69 As ToolStripMenuItem
    Friend WithEvents mnStrumRefreshNum As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PasteToSelectedCellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuItem72 As ToolStripMenuItem
    Friend WithEvents MenuItem73 As ToolStripMenuItem
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these items directly, for example to
    ''' change Enabled or Visible.
    ''' </summary>
    Friend WithEvents MenuItem74 As ToolStripMenuItem
End Class
