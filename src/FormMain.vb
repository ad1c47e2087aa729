' Declares the controls and components that make up the main window: a tree view with its image
' list and context menu, a data grid with a column per item field (title, publication date, site,
' author, category, URL, excerpt, HTML, memo and others), a tab control with a web toolbar and URL
' box, plus toolbars, menus and a status bar. The fields hold only references to these objects.
' Every control field is declared WithEvents, so any method with a Handles clause naming one is
' attached to its events, and assigning a new object to the field moves that attachment to the new
' object.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form
#Region "メンバー変数"
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to it; disposing an IContainer
    ''' disposes each component that has been added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop, so its handlers
    ''' may update the controls below directly, but a long handler blocks the window until it
    ''' returns.
    ''' </summary>
    Friend WithEvents Timer_Web As System.Windows.Forms.Timer
    ''' <summary>
    ''' An ImageList is read by index or key, so reordering or renaming its images changes the
    ''' picture shown by anything that refers to them.
    ''' </summary>
    Friend WithEvents ImageList_Tree As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnShinki As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnNextSel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnProperty As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnKidoku As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnMax As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A split button has a main button part and a separate drop-down arrow; clicking the main part
    ''' raises ButtonClick, while the arrow opens the drop-down and its items raise their own Click
    ''' events.
    ''' </summary>
    Friend WithEvents tsbtnEngine As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tstxtKeyword As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsmenuViewTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuViewDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuViewNewspaper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuFolderTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuPreviewPane As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuFindToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuGyakujun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuPrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuMidokuNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuMidokuPrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents txtWebUrl As System.Windows.Forms.TextBox
    Friend WithEvents sp11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sp12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sp15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnWebHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnWebGoBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnWebGoFwd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnWebStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnWebReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnWebMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip_Tab As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tabCloseThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabCloseOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabNewTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabCopyTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabSp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFold As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip_Tree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsbtn_Sp7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtn2_Sp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtn2_Sp2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtn2_Sp3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnSelectOpen As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Image columns render an Image value in each cell, so colImageRead and colImageMark show
    ''' pictures while every column from colTitle on shows its cell value as text.
    ''' </summary>
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents colImageRead As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colImageMark As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPubDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemNo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' colReadFlag and colMarkFlag are text columns declared apart from the two image columns, and
    ''' colReadOrgFlag and colMarkOrgFlag appear separately near the end, so each of these is its
    ''' own column with its own cell values.
    ''' </summary>
    Friend WithEvents colReadFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMarkFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExcerpt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHtml As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colModDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDBName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReadOrgFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMarkOrgFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' TreeOptimize and tsmenuOptimize are distinct menu items; a handler runs for both only if its
    ''' Handles clause names both fields.
    ''' </summary>
    Friend WithEvents TreeOptimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuOptimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Because Timer_Web ticks on the UI thread, its handlers can set this label's Text without any
    ''' cross-thread call.
    ''' </summary>
    Friend WithEvents tslblStatus As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Like the optimize pair, gridUrlCopy and tsmenuUrlCopy are separate items, so a change to one
    ''' item's handler or enabled state does not reach the other.
    ''' </summary>
    Friend WithEvents gridUrlCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuUrlCopy As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class
