Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents DoDie2Excel2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDie2Excel3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDie2Excel4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDie2Word1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDie2Word2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDie2Word3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDie2Word4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTbPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents MTbStep As System.Windows.Forms.ToolStripButton
    Friend WithEvents DoLIQExportShortFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoLIQImportShortFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoCBPSplitManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTbSplit As System.Windows.Forms.ToolStripButton
    Friend WithEvents DoViewPDFFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoViewKMDFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoStitchManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTbStitch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TailTick As System.Windows.Forms.Timer
    Friend WithEvents Do3DView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoWireBondSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoView3D As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoToolsSpacer As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoExportDXF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoResetToInitialState As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoCleanUpKmdFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoImportPadRingExplorerLIQ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KMD As System.Windows.Forms.TextBox
    Friend WithEvents TB3DView As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TBWireBonSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TBView3D As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoSaveWireBondFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoSound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbSound As System.Windows.Forms.ToolStripButton
End Class
