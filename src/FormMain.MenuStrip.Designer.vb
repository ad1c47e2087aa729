Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsmenuMessage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuOpenItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msg_sp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuFolderMidoku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuFolderMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msg_sp2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuNextSelRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuNextSelUnread As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msg_sp3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuMidoku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuKidoku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuKidokuAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msg_sp4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuNextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuBrowser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuWebHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents brs_sp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuWebGoBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuWebGoFwd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents brs_sp2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuWebStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuWebReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents brs_sp3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuWebZoomIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuWebZoomOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuWebZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuVerInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip_Tray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents trayShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_Tray As System.Windows.Forms.ImageList
    Friend WithEvents Timer_AutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents tsmenuGoogle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuYahoo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuAmazon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuRakuten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_Engine As System.Windows.Forms.ImageList
    Friend WithEvents tsbtnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExtract As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmenuExtract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents treeFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents treeExtract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents treeSp5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents treeSp6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeView_Temp As System.Windows.Forms.TreeView

End Class
