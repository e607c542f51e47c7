Partial Public NotInheritable Class MainForm2
    Inherits Form

    Friend WithEvents MenuSaveAs As ToolStripMenuItem
    Friend WithEvents MenuView As ToolStripMenuItem
    Friend WithEvents MenuShowSelectedView As ToolStripMenuItem
    Friend WithEvents MenuDeleteAllEntries As ToolStripMenuItem
    Friend WithEvents MenuClearAllRows As ToolStripMenuItem
    Friend WithEvents MenuOpenDocumentWindow As ToolStripMenuItem
    Friend WithEvents MenuShowPrimaryWindow As ToolStripMenuItem
    Friend WithEvents MenuToggleColumnVisibility As ToolStripMenuItem
    Friend WithEvents MenuSaveRecords As ToolStripMenuItem
    Friend WithEvents MenuRefreshCache As ToolStripMenuItem
    Friend WithEvents MenuApplyFilter As ToolStripMenuItem
    Friend WithEvents MenuRecords As ToolStripMenuItem
    Friend WithEvents MenuAddNewRecord As ToolStripMenuItem
    Friend WithEvents MenuShowCurrentRecords As ToolStripMenuItem
    Friend WithEvents MenuDeleteCurrentRecord As ToolStripMenuItem
    Friend WithEvents MenuTriggerFirstButton As ToolStripMenuItem
    Friend WithEvents MenuTriggerSecondButton As ToolStripMenuItem
    Friend WithEvents MenuTriggerThirdButton As ToolStripMenuItem
    Friend WithEvents MenuTriggerFourthButton As ToolStripMenuItem
    Friend WithEvents MenuReload As ToolStripMenuItem
    ''' <summary>
    ''' StatusLabel2 is a plain Label, not a ToolStrip item, so it has to be placed in a Controls
    ''' collection rather than a menu's or toolbar's Items.
    ''' </summary>
    Friend WithEvents StatusLabel2 As Label
    Friend WithEvents MenuCloseOpenWindows As ToolStripMenuItem
    Friend WithEvents MenuShowSelectionDialog As ToolStripMenuItem
    Friend WithEvents MenuAttachFile As ToolStripMenuItem
    Friend WithEvents MenuShowEditor As ToolStripMenuItem
    Friend WithEvents MenuOpenFromTitleBox As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator raises no Click, so only its other events can use the WithEvents
    ''' binding.
    ''' </summary>
    Friend WithEvents SeparatorOpen As ToolStripSeparator
    Friend WithEvents MenuOpenFromSearchBox As ToolStripMenuItem
    Friend WithEvents MenuOpenFromNameBox As ToolStripMenuItem
    Friend WithEvents MenuOpenFromPathBox As ToolStripMenuItem
    Friend WithEvents MenuOpenFromCodeBox As ToolStripMenuItem
    ''' <summary>
    ''' ToolbarButton is a ToolStripButton, so it belongs in a ToolStrip's Items rather than under a
    ''' menu item's DropDownItems.
    ''' </summary>
    Friend WithEvents ToolbarButton As ToolStripButton
    Friend WithEvents MenuShowOptionsForm As ToolStripMenuItem
    Friend WithEvents MenuHelpFile03 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile04 As ToolStripMenuItem
    Friend WithEvents MenuHelpGroup1 As ToolStripMenuItem
    Friend WithEvents MenuHelpGroup2 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile05 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile06 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile07 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile08 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile09 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile10 As ToolStripMenuItem
    Friend WithEvents MenuHelpFile11 As ToolStripMenuItem
    Friend WithEvents MenuOpenDocument As ToolStripMenuItem
    Friend WithEvents MenuInfo As ToolStripMenuItem
    Friend WithEvents MenuLicense As ToolStripMenuItem
    Friend WithEvents MenuApplyUpdate As ToolStripMenuItem
    Friend WithEvents MenuUpdates As ToolStripMenuItem
    Friend WithEvents MenuOption1 As ToolStripMenuItem
    Friend WithEvents MenuOption2 As ToolStripMenuItem
    Friend WithEvents MenuOption3 As ToolStripMenuItem
End Class
