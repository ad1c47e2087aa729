Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Timer_Web = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList_Tree = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.webSpare = New System.Windows.Forms.WebBrowser()
        Me.webAds = New System.Windows.Forms.WebBrowser()
        Me.TreeView_Temp = New System.Windows.Forms.TreeView()
        Me.TreeView = New System.Windows.Forms.TreeView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView = New System.Windows.Forms.DataGridView()
        Me.colImageRead = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colImageMark = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPubDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReadFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMarkFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExcerpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHtml = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRegDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colModDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFolder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDBName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReadOrgFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMarkOrgFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtWebUrl = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnWebHome = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnWebGoBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnWebGoFwd = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnWebStop = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnWebReload = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn2_Sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnWebMove = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnZoom100 = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn2_Sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSaveHtml = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSaveMht = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn2_Sp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnOpenExtBrowser = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnShinki = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnExpand = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFold = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnFind = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExtract = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnCut = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnPaste = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnUpdAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnKidoku = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnProperty = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnOption = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnMax = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExtBrowser = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAutoScroll = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSelectOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFolderSel = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnNextSel = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_Sp7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnOpenItem = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSearch = New System.Windows.Forms.ToolStripButton()
        Me.tstxtKeyword = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbtnEngine = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmenuGoogle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuYahoo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuAmazon = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuRakuten = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuViewTile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuViewDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuViewNewspaper = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuFolderTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuPreviewPane = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuFindToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuGyakujun = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuPrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMidokuNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMidokuPrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Tab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tabCloseThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabCloseOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabSp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabNewTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabCopyTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Tree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.treeShinki = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeSp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.treeExpand = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeFold = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeSp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.treeFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeExtract = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeSp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.treeUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeAllUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeSp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.treeValid = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeInvalid = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeAllKidoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeSp5 = New System.Windows.Forms.ToolStripSeparator()
        Me.treeDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeSp6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeOptimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeProperty = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Grid = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip_Grid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.gridKidoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMidoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.gridMarkOn1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMarkOn2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMarkOn3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMarkOn4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMarkOn5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMarkOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.gridUrlCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.gridDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_Upd = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList_Menu = New System.Windows.Forms.ImageList(Me.components)
        Me.tsmenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuShinkiFeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuSiteDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuOptimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuProperty = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuExtract = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMaximum = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuUpdAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuOpenItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuNextItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg_sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuFolderMidoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuFolderMark = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg_sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuNextSelRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuNextSelUnread = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg_sp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuMidoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuKidoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuKidokuAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg_sp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuMarkOn1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMarkOn2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMarkOn3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMarkOn4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMarkOn5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMarkOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg_sp5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuUrlCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.msg_sp6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuItemDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuBrowser = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuWebHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.brs_sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuWebGoBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuWebGoFwd = New System.Windows.Forms.ToolStripMenuItem()
        Me.brs_sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuWebStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuWebReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.brs_sp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuWebZoomIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuWebZoomOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuWebZoom100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.brs_sp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuSaveHtml = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuSaveMht = New System.Windows.Forms.ToolStripMenuItem()
        Me.brs_sp5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmenuOpenExtBrowser = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuVerInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuSPZoomIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuSPZoomOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuSPPageUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuSPPageDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip_Tray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.trayShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Tray = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer_AutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList_Engine = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerAds = New System.Windows.Forms.Timer(Me.components)
        Me.TimerThread = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip_Tab.SuspendLayout()
        Me.ContextMenuStrip_Tree.SuspendLayout()
        Me.ContextMenuStrip_Grid.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_Tray.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer_Web
        '
        Me.Timer_Web.Enabled = True
        Me.Timer_Web.Interval = 250
        '
        'ImageList_Tree
        '
        Me.ImageList_Tree.ImageStream = CType(resources.GetObject("ImageList_Tree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Tree.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Tree.Images.SetKeyName(0, "rssicon_gray.ico")
        Me.ImageList_Tree.Images.SetKeyName(1, "rssicon_aqua.ico")
        Me.ImageList_Tree.Images.SetKeyName(2, "rssicon_orange.png")
        Me.ImageList_Tree.Images.SetKeyName(3, "folder5.png")
        Me.ImageList_Tree.Images.SetKeyName(4, "folderupdate.png")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 50)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.webSpare)
        Me.SplitContainer1.Panel1.Controls.Add(Me.webAds)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView_Temp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(792, 490)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 46
        '
        'webSpare
        '
        Me.webSpare.IsWebBrowserContextMenuEnabled = False
        Me.webSpare.Location = New System.Drawing.Point(0, 288)
        Me.webSpare.Margin = New System.Windows.Forms.Padding(2)
        Me.webSpare.MinimumSize = New System.Drawing.Size(15, 16)
        Me.webSpare.Name = "webSpare"
        Me.webSpare.ScriptErrorsSuppressed = True
        Me.webSpare.ScrollBarsEnabled = False
        Me.webSpare.Size = New System.Drawing.Size(147, 99)
        Me.webSpare.TabIndex = 46
        Me.webSpare.TabStop = False
        Me.webSpare.Visible = False
        Me.webSpare.WebBrowserShortcutsEnabled = False
        '
        'webAds
        '
        Me.webAds.IsWebBrowserContextMenuEnabled = False
        Me.webAds.Location = New System.Drawing.Point(0, 180)
        Me.webAds.Margin = New System.Windows.Forms.Padding(2)
        Me.webAds.MinimumSize = New System.Drawing.Size(8, 8)
        Me.webAds.Name = "webAds"
        Me.webAds.ScriptErrorsSuppressed = True
        Me.webAds.Size = New System.Drawing.Size(148, 103)
        Me.webAds.TabIndex = 45
        Me.webAds.TabStop = False
        Me.webAds.Visible = False
        Me.webAds.WebBrowserShortcutsEnabled = False
        '
        'TreeView_Temp
        '
        Me.TreeView_Temp.Location = New System.Drawing.Point(102, 2)
        Me.TreeView_Temp.Margin = New System.Windows.Forms.Padding(2)
        Me.TreeView_Temp.Name = "TreeView_Temp"
        Me.TreeView_Temp.Size = New System.Drawing.Size(47, 49)
        Me.TreeView_Temp.TabIndex = 44
        Me.TreeView_Temp.Visible = False
        '
        'TreeView
        '
        Me.TreeView.Font = New System.Drawing.Font("MS UI Gothic", 9.216!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView.HideSelection = False
        Me.TreeView.Location = New System.Drawing.Point(0, 2)
        Me.TreeView.Margin = New System.Windows.Forms.Padding(2)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.Size = New System.Drawing.Size(151, 174)
        Me.TreeView.TabIndex = 43
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtWebUrl)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer2.Size = New System.Drawing.Size(589, 490)
        Me.SplitContainer2.SplitterDistance = 220
        Me.SplitContainer2.SplitterWidth = 3
        Me.SplitContainer2.TabIndex = 0
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToAddRows = False
        Me.DataGridView.AllowUserToDeleteRows = False
        Me.DataGridView.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.DataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView.ColumnHeadersHeight = 25
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImageRead, Me.colImageMark, Me.colTitle, Me.colPubDate, Me.colSiteName, Me.colItemNo, Me.colReadFlag, Me.colMarkFlag, Me.colAuthor, Me.colCategory, Me.colItemUrl, Me.colExcerpt, Me.colHtml, Me.colMemo, Me.colRegDate, Me.colModDate, Me.colFolder, Me.colDBName, Me.colReadOrgFlag, Me.colMarkOrgFlag})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.216!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.ReadOnly = True
        Me.DataGridView.RowHeadersVisible = False
        Me.DataGridView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.216!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridView.RowTemplate.Height = 25
        Me.DataGridView.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView.Size = New System.Drawing.Size(589, 220)
        Me.DataGridView.TabIndex = 47
        '
        'colImageRead
        '
        Me.colImageRead.HeaderText = "未"
        Me.colImageRead.Name = "colImageRead"
        Me.colImageRead.ReadOnly = True
        Me.colImageRead.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colImageRead.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colImageRead.ToolTipText = "未読"
        Me.colImageRead.Width = 30
        '
        'colImageMark
        '
        Me.colImageMark.HeaderText = "○"
        Me.colImageMark.Name = "colImageMark"
        Me.colImageMark.ReadOnly = True
        Me.colImageMark.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colImageMark.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colImageMark.ToolTipText = "マーク"
        Me.colImageMark.Width = 30
        '
        'colTitle
        '
        Me.colTitle.DataPropertyName = "Title"
        Me.colTitle.HeaderText = "タイトル"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        Me.colTitle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTitle.Width = 700
        '
        'colPubDate
        '
        Me.colPubDate.DataPropertyName = "PubDate"
        Me.colPubDate.HeaderText = "日付"
        Me.colPubDate.Name = "colPubDate"
        Me.colPubDate.ReadOnly = True
        Me.colPubDate.Width = 220
        '
        'colSiteName
        '
        Me.colSiteName.DataPropertyName = "SiteName"
        Me.colSiteName.HeaderText = "サイト名"
        Me.colSiteName.Name = "colSiteName"
        Me.colSiteName.ReadOnly = True
        Me.colSiteName.Width = 200
        '
        'colAuthor
        '
        Me.colAuthor.DataPropertyName = "Author"
        Me.colAuthor.HeaderText = "作者"
        Me.colAuthor.Name = "colAuthor"
        Me.colAuthor.ReadOnly = True
        '
        'colCategory
        '
        Me.colCategory.DataPropertyName = "Category"
        Me.colCategory.HeaderText = "カテゴリー"
        Me.colCategory.Name = "colCategory"
        Me.colCategory.ReadOnly = True
        '
        'colItemNo
        '
        Me.colItemNo.DataPropertyName = "ItemNo"
        Me.colItemNo.HeaderText = "記事番号"
        Me.colItemNo.Name = "colItemNo"
        Me.colItemNo.ReadOnly = True
        '
        'colReadFlag
        '
        Me.colReadFlag.DataPropertyName = "ReadFlag"
        Me.colReadFlag.HeaderText = "未読フラグ"
        Me.colReadFlag.Name = "colReadFlag"
        Me.colReadFlag.ReadOnly = True
        Me.colReadFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colMarkFlag
        '
        Me.colMarkFlag.DataPropertyName = "MarkFlag"
        Me.colMarkFlag.HeaderText = "マークフラグ"
        Me.colMarkFlag.Name = "colMarkFlag"
        Me.colMarkFlag.ReadOnly = True
        '
        'colItemUrl
        '
        Me.colItemUrl.DataPropertyName = "ItemUrl"
        Me.colItemUrl.HeaderText = "記事URL"
        Me.colItemUrl.Name = "colItemUrl"
        Me.colItemUrl.ReadOnly = True
        '
        'colExcerpt
        '
        Me.colExcerpt.DataPropertyName = "Excerpt"
        Me.colExcerpt.HeaderText = "記事抜粋"
        Me.colExcerpt.Name = "colExcerpt"
        Me.colExcerpt.ReadOnly = True
        '
        'colHtml
        '
        Me.colHtml.DataPropertyName = "Html"
        Me.colHtml.HeaderText = "HTML"
        Me.colHtml.Name = "colHtml"
        Me.colHtml.ReadOnly = True
        '
        'colMemo
        '
        Me.colMemo.DataPropertyName = "Memo"
        Me.colMemo.HeaderText = "メモ"
        Me.colMemo.Name = "colMemo"
        Me.colMemo.ReadOnly = True
        '
        'colRegDate
        '
        Me.colRegDate.DataPropertyName = "RegDate"
        Me.colRegDate.HeaderText = "登録日"
        Me.colRegDate.Name = "colRegDate"
        Me.colRegDate.ReadOnly = True
        '
        'colModDate
        '
        Me.colModDate.DataPropertyName = "ModDate"
        Me.colModDate.HeaderText = "更新日"
        Me.colModDate.Name = "colModDate"
        Me.colModDate.ReadOnly = True
        '
        'colFolder
        '
        Me.colFolder.DataPropertyName = "Folder"
        Me.colFolder.HeaderText = "フォルダ"
        Me.colFolder.Name = "colFolder"
        Me.colFolder.ReadOnly = True
        '
        'colDBName
        '
        Me.colDBName.DataPropertyName = "DBName"
        Me.colDBName.HeaderText = "DB名"
        Me.colDBName.Name = "colDBName"
        Me.colDBName.ReadOnly = True
        '
        'colReadOrgFlag
        '
        Me.colReadOrgFlag.DataPropertyName = "ReadOrgFlag"
        Me.colReadOrgFlag.HeaderText = "元未読フラグ"
        Me.colReadOrgFlag.Name = "colReadOrgFlag"
        Me.colReadOrgFlag.ReadOnly = True
        '
        'colMarkOrgFlag
        '
        Me.colMarkOrgFlag.DataPropertyName = "MarkOrgFlag"
        Me.colMarkOrgFlag.HeaderText = "元マークフラグ"
        Me.colMarkOrgFlag.Name = "colMarkOrgFlag"
        Me.colMarkOrgFlag.ReadOnly = True
        '
        'txtWebUrl
        '
        Me.txtWebUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWebUrl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWebUrl.Location = New System.Drawing.Point(278, 4)
        Me.txtWebUrl.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.txtWebUrl.Name = "txtWebUrl"
        Me.txtWebUrl.Size = New System.Drawing.Size(287, 19)
        Me.txtWebUrl.TabIndex = 53
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TabControl)
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(590, 239)
        Me.Panel1.TabIndex = 51
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl.Location = New System.Drawing.Point(-2, -2)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(590, 240)
        Me.TabControl.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AllowMerge = False
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.CanOverflow = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnWebHome, Me.tsbtnWebGoBack, Me.tsbtnWebGoFwd, Me.tsbtnWebStop, Me.tsbtnWebReload, Me.tsbtn2_Sp1, Me.tsbtnWebMove, Me.tsbtnZoomIn, Me.tsbtnZoomOut, Me.tsbtnZoom100, Me.tsbtn2_Sp2, Me.tsbtnSaveHtml, Me.tsbtnSaveMht, Me.tsbtn2_Sp3, Me.tsbtnOpenExtBrowser})
        Me.ToolStrip2.Location = New System.Drawing.Point(2, 1)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(588, 25)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 54
        '
        'tsbtnWebHome
        '
        Me.tsbtnWebHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnWebHome.Image = CType(resources.GetObject("tsbtnWebHome.Image"), System.Drawing.Image)
        Me.tsbtnWebHome.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnWebHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWebHome.Name = "tsbtnWebHome"
        Me.tsbtnWebHome.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnWebHome.ToolTipText = "ホーム"
        '
        'tsbtnWebGoBack
        '
        Me.tsbtnWebGoBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnWebGoBack.Image = CType(resources.GetObject("tsbtnWebGoBack.Image"), System.Drawing.Image)
        Me.tsbtnWebGoBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnWebGoBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWebGoBack.Name = "tsbtnWebGoBack"
        Me.tsbtnWebGoBack.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnWebGoBack.ToolTipText = "戻る"
        '
        'tsbtnWebGoFwd
        '
        Me.tsbtnWebGoFwd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnWebGoFwd.Image = CType(resources.GetObject("tsbtnWebGoFwd.Image"), System.Drawing.Image)
        Me.tsbtnWebGoFwd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnWebGoFwd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWebGoFwd.Name = "tsbtnWebGoFwd"
        Me.tsbtnWebGoFwd.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnWebGoFwd.ToolTipText = "進む"
        '
        'tsbtnWebStop
        '
        Me.tsbtnWebStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnWebStop.Image = CType(resources.GetObject("tsbtnWebStop.Image"), System.Drawing.Image)
        Me.tsbtnWebStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnWebStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWebStop.Name = "tsbtnWebStop"
        Me.tsbtnWebStop.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnWebStop.ToolTipText = "中止"
        '
        'tsbtnWebReload
        '
        Me.tsbtnWebReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnWebReload.Image = CType(resources.GetObject("tsbtnWebReload.Image"), System.Drawing.Image)
        Me.tsbtnWebReload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnWebReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWebReload.Name = "tsbtnWebReload"
        Me.tsbtnWebReload.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnWebReload.ToolTipText = "ページを更新"
        '
        'tsbtn2_Sp1
        '
        Me.tsbtn2_Sp1.Name = "tsbtn2_Sp1"
        Me.tsbtn2_Sp1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnWebMove
        '
        Me.tsbtnWebMove.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnWebMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnWebMove.Image = CType(resources.GetObject("tsbtnWebMove.Image"), System.Drawing.Image)
        Me.tsbtnWebMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnWebMove.Name = "tsbtnWebMove"
        Me.tsbtnWebMove.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnWebMove.ToolTipText = "移動"
        '
        'tsbtnZoomIn
        '
        Me.tsbtnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoomIn.Image = CType(resources.GetObject("tsbtnZoomIn.Image"), System.Drawing.Image)
        Me.tsbtnZoomIn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoomIn.Name = "tsbtnZoomIn"
        Me.tsbtnZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoomIn.ToolTipText = "拡大"
        '
        'tsbtnZoomOut
        '
        Me.tsbtnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoomOut.Image = CType(resources.GetObject("tsbtnZoomOut.Image"), System.Drawing.Image)
        Me.tsbtnZoomOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoomOut.Name = "tsbtnZoomOut"
        Me.tsbtnZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoomOut.ToolTipText = "縮小"
        '
        'tsbtnZoom100
        '
        Me.tsbtnZoom100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnZoom100.Image = CType(resources.GetObject("tsbtnZoom100.Image"), System.Drawing.Image)
        Me.tsbtnZoom100.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnZoom100.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoom100.Name = "tsbtnZoom100"
        Me.tsbtnZoom100.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnZoom100.ToolTipText = "100%"
        '
        'tsbtn2_Sp2
        '
        Me.tsbtn2_Sp2.Name = "tsbtn2_Sp2"
        Me.tsbtn2_Sp2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnSaveHtml
        '
        Me.tsbtnSaveHtml.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSaveHtml.Image = CType(resources.GetObject("tsbtnSaveHtml.Image"), System.Drawing.Image)
        Me.tsbtnSaveHtml.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnSaveHtml.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveHtml.Name = "tsbtnSaveHtml"
        Me.tsbtnSaveHtml.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnSaveHtml.ToolTipText = "HTMLファイルを保存"
        '
        'tsbtnSaveMht
        '
        Me.tsbtnSaveMht.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSaveMht.Image = CType(resources.GetObject("tsbtnSaveMht.Image"), System.Drawing.Image)
        Me.tsbtnSaveMht.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnSaveMht.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveMht.Name = "tsbtnSaveMht"
        Me.tsbtnSaveMht.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnSaveMht.ToolTipText = "MHT(画像付単一ファイル)を保存"
        '
        'tsbtn2_Sp3
        '
        Me.tsbtn2_Sp3.Name = "tsbtn2_Sp3"
        Me.tsbtn2_Sp3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnOpenExtBrowser
        '
        Me.tsbtnOpenExtBrowser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpenExtBrowser.Image = CType(resources.GetObject("tsbtnOpenExtBrowser.Image"), System.Drawing.Image)
        Me.tsbtnOpenExtBrowser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnOpenExtBrowser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpenExtBrowser.Name = "tsbtnOpenExtBrowser"
        Me.tsbtnOpenExtBrowser.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnOpenExtBrowser.ToolTipText = "外部ブラウザで開く"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnShinki, Me.tsbtn_Sp1, Me.tsbtnExpand, Me.tsbtnFold, Me.tsbtn_Sp2, Me.tsbtnFind, Me.tsbtnExtract, Me.tsbtn_Sp3, Me.tsbtnCut, Me.tsbtnCopy, Me.tsbtnPaste, Me.tsbtnUpdate, Me.tsbtnUpdAll, Me.tsbtn_Sp4, Me.tsbtnKidoku, Me.tsbtnDelete, Me.tsbtn_Sp5, Me.tsbtnProperty, Me.tsbtnOption, Me.tsbtn_Sp6, Me.tsbtnMax, Me.tsbtnExtBrowser, Me.tsbtnAutoScroll, Me.tsbtnSelectOpen, Me.tsbtnFolderSel, Me.tsbtnNextSel, Me.tsbtn_Sp7, Me.tsbtnOpenItem, Me.tsbtnSearch, Me.tstxtKeyword, Me.tsbtnEngine})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(793, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 47
        '
        'tsbtnShinki
        '
        Me.tsbtnShinki.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShinki.Image = CType(resources.GetObject("tsbtnShinki.Image"), System.Drawing.Image)
        Me.tsbtnShinki.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnShinki.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnShinki.Name = "tsbtnShinki"
        Me.tsbtnShinki.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnShinki.ToolTipText = "新規購読"
        '
        'tsbtn_Sp1
        '
        Me.tsbtn_Sp1.Name = "tsbtn_Sp1"
        Me.tsbtn_Sp1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnExpand
        '
        Me.tsbtnExpand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnExpand.Image = CType(resources.GetObject("tsbtnExpand.Image"), System.Drawing.Image)
        Me.tsbtnExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnExpand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExpand.Name = "tsbtnExpand"
        Me.tsbtnExpand.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnExpand.ToolTipText = "フォルダの展開"
        '
        'tsbtnFold
        '
        Me.tsbtnFold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFold.Image = CType(resources.GetObject("tsbtnFold.Image"), System.Drawing.Image)
        Me.tsbtnFold.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnFold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFold.Name = "tsbtnFold"
        Me.tsbtnFold.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnFold.ToolTipText = "フォルダの折りたたみ"
        '
        'tsbtn_Sp2
        '
        Me.tsbtn_Sp2.Name = "tsbtn_Sp2"
        Me.tsbtn_Sp2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnFind
        '
        Me.tsbtnFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFind.Image = CType(resources.GetObject("tsbtnFind.Image"), System.Drawing.Image)
        Me.tsbtnFind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFind.Name = "tsbtnFind"
        Me.tsbtnFind.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnFind.ToolTipText = "記事を検索"
        '
        'tsbtnExtract
        '
        Me.tsbtnExtract.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnExtract.Image = CType(resources.GetObject("tsbtnExtract.Image"), System.Drawing.Image)
        Me.tsbtnExtract.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExtract.Name = "tsbtnExtract"
        Me.tsbtnExtract.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnExtract.ToolTipText = "記事を抽出"
        '
        'tsbtn_Sp3
        '
        Me.tsbtn_Sp3.Name = "tsbtn_Sp3"
        Me.tsbtn_Sp3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnCut
        '
        Me.tsbtnCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCut.Image = CType(resources.GetObject("tsbtnCut.Image"), System.Drawing.Image)
        Me.tsbtnCut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCut.Name = "tsbtnCut"
        Me.tsbtnCut.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCut.ToolTipText = "カット"
        Me.tsbtnCut.Visible = False
        '
        'tsbtnCopy
        '
        Me.tsbtnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCopy.Image = CType(resources.GetObject("tsbtnCopy.Image"), System.Drawing.Image)
        Me.tsbtnCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCopy.Name = "tsbtnCopy"
        Me.tsbtnCopy.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCopy.ToolTipText = "コピー"
        Me.tsbtnCopy.Visible = False
        '
        'tsbtnPaste
        '
        Me.tsbtnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPaste.Image = CType(resources.GetObject("tsbtnPaste.Image"), System.Drawing.Image)
        Me.tsbtnPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPaste.Name = "tsbtnPaste"
        Me.tsbtnPaste.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPaste.ToolTipText = "ペースト"
        Me.tsbtnPaste.Visible = False
        '
        'tsbtnUpdate
        '
        Me.tsbtnUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnUpdate.Image = CType(resources.GetObject("tsbtnUpdate.Image"), System.Drawing.Image)
        Me.tsbtnUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUpdate.Name = "tsbtnUpdate"
        Me.tsbtnUpdate.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnUpdate.ToolTipText = "更新"
        '
        'tsbtnUpdAll
        '
        Me.tsbtnUpdAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnUpdAll.Image = CType(resources.GetObject("tsbtnUpdAll.Image"), System.Drawing.Image)
        Me.tsbtnUpdAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUpdAll.Name = "tsbtnUpdAll"
        Me.tsbtnUpdAll.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnUpdAll.ToolTipText = "すべて更新"
        '
        'tsbtn_Sp4
        '
        Me.tsbtn_Sp4.Name = "tsbtn_Sp4"
        Me.tsbtn_Sp4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnKidoku
        '
        Me.tsbtnKidoku.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnKidoku.Image = CType(resources.GetObject("tsbtnKidoku.Image"), System.Drawing.Image)
        Me.tsbtnKidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnKidoku.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnKidoku.Name = "tsbtnKidoku"
        Me.tsbtnKidoku.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnKidoku.ToolTipText = "すべて既読にする"
        '
        'tsbtnDelete
        '
        Me.tsbtnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnDelete.Image = CType(resources.GetObject("tsbtnDelete.Image"), System.Drawing.Image)
        Me.tsbtnDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelete.Name = "tsbtnDelete"
        Me.tsbtnDelete.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnDelete.ToolTipText = "記事を削除"
        '
        'tsbtn_Sp5
        '
        Me.tsbtn_Sp5.Name = "tsbtn_Sp5"
        Me.tsbtn_Sp5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnProperty
        '
        Me.tsbtnProperty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnProperty.Image = CType(resources.GetObject("tsbtnProperty.Image"), System.Drawing.Image)
        Me.tsbtnProperty.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnProperty.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnProperty.Name = "tsbtnProperty"
        Me.tsbtnProperty.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnProperty.ToolTipText = "プロパティ"
        '
        'tsbtnOption
        '
        Me.tsbtnOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOption.Image = CType(resources.GetObject("tsbtnOption.Image"), System.Drawing.Image)
        Me.tsbtnOption.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOption.Name = "tsbtnOption"
        Me.tsbtnOption.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnOption.ToolTipText = "オプション"
        '
        'tsbtn_Sp6
        '
        Me.tsbtn_Sp6.Name = "tsbtn_Sp6"
        Me.tsbtn_Sp6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnMax
        '
        Me.tsbtnMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnMax.Image = CType(resources.GetObject("tsbtnMax.Image"), System.Drawing.Image)
        Me.tsbtnMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnMax.Name = "tsbtnMax"
        Me.tsbtnMax.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnMax.ToolTipText = "プレビューを最大化"
        '
        'tsbtnExtBrowser
        '
        Me.tsbtnExtBrowser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnExtBrowser.Image = CType(resources.GetObject("tsbtnExtBrowser.Image"), System.Drawing.Image)
        Me.tsbtnExtBrowser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnExtBrowser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExtBrowser.Name = "tsbtnExtBrowser"
        Me.tsbtnExtBrowser.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnExtBrowser.ToolTipText = "外部ブラウザ"
        '
        'tsbtnAutoScroll
        '
        Me.tsbtnAutoScroll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAutoScroll.Image = CType(resources.GetObject("tsbtnAutoScroll.Image"), System.Drawing.Image)
        Me.tsbtnAutoScroll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnAutoScroll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAutoScroll.Name = "tsbtnAutoScroll"
        Me.tsbtnAutoScroll.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAutoScroll.ToolTipText = "記事一覧の自動スクロール"
        '
        'tsbtnSelectOpen
        '
        Me.tsbtnSelectOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSelectOpen.Image = CType(resources.GetObject("tsbtnSelectOpen.Image"), System.Drawing.Image)
        Me.tsbtnSelectOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnSelectOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSelectOpen.Name = "tsbtnSelectOpen"
        Me.tsbtnSelectOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnSelectOpen.ToolTipText = "記事選択時にページを開く"
        '
        'tsbtnFolderSel
        '
        Me.tsbtnFolderSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFolderSel.Image = CType(resources.GetObject("tsbtnFolderSel.Image"), System.Drawing.Image)
        Me.tsbtnFolderSel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnFolderSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFolderSel.Name = "tsbtnFolderSel"
        Me.tsbtnFolderSel.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnFolderSel.ToolTipText = "フォルダ選択"
        '
        'tsbtnNextSel
        '
        Me.tsbtnNextSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNextSel.Image = CType(resources.GetObject("tsbtnNextSel.Image"), System.Drawing.Image)
        Me.tsbtnNextSel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnNextSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNextSel.Name = "tsbtnNextSel"
        Me.tsbtnNextSel.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNextSel.ToolTipText = "次の記事選択"
        '
        'tsbtn_Sp7
        '
        Me.tsbtn_Sp7.Name = "tsbtn_Sp7"
        Me.tsbtn_Sp7.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnOpenItem
        '
        Me.tsbtnOpenItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpenItem.Image = CType(resources.GetObject("tsbtnOpenItem.Image"), System.Drawing.Image)
        Me.tsbtnOpenItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnOpenItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpenItem.Name = "tsbtnOpenItem"
        Me.tsbtnOpenItem.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnOpenItem.ToolTipText = "記事を開く"
        '
        'tsbtnSearch
        '
        Me.tsbtnSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSearch.Image = CType(resources.GetObject("tsbtnSearch.Image"), System.Drawing.Image)
        Me.tsbtnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSearch.Name = "tsbtnSearch"
        Me.tsbtnSearch.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnSearch.Text = "ToolStripButton1"
        Me.tsbtnSearch.ToolTipText = "検索"
        '
        'tstxtKeyword
        '
        Me.tstxtKeyword.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstxtKeyword.AutoSize = False
        Me.tstxtKeyword.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tstxtKeyword.Name = "tstxtKeyword"
        Me.tstxtKeyword.Size = New System.Drawing.Size(181, 19)
        Me.tstxtKeyword.ToolTipText = "キーワード"
        '
        'tsbtnEngine
        '
        Me.tsbtnEngine.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnEngine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEngine.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuGoogle, Me.tsmenuYahoo, Me.tsmenuAmazon, Me.tsmenuRakuten})
        Me.tsbtnEngine.Image = CType(resources.GetObject("tsbtnEngine.Image"), System.Drawing.Image)
        Me.tsbtnEngine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnEngine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEngine.Name = "tsbtnEngine"
        Me.tsbtnEngine.Size = New System.Drawing.Size(32, 22)
        Me.tsbtnEngine.ToolTipText = "Amazonで検索"
        '
        'tsmenuGoogle
        '
        Me.tsmenuGoogle.Image = CType(resources.GetObject("tsmenuGoogle.Image"), System.Drawing.Image)
        Me.tsmenuGoogle.Name = "tsmenuGoogle"
        Me.tsmenuGoogle.Size = New System.Drawing.Size(110, 22)
        Me.tsmenuGoogle.Text = "Google"
        '
        'tsmenuYahoo
        '
        Me.tsmenuYahoo.Image = CType(resources.GetObject("tsmenuYahoo.Image"), System.Drawing.Image)
        Me.tsmenuYahoo.Name = "tsmenuYahoo"
        Me.tsmenuYahoo.Size = New System.Drawing.Size(110, 22)
        Me.tsmenuYahoo.Text = "Yahoo!"
        '
        'tsmenuAmazon
        '
        Me.tsmenuAmazon.Image = CType(resources.GetObject("tsmenuAmazon.Image"), System.Drawing.Image)
        Me.tsmenuAmazon.Name = "tsmenuAmazon"
        Me.tsmenuAmazon.Size = New System.Drawing.Size(110, 22)
        Me.tsmenuAmazon.Text = "Amazon"
        '
        'tsmenuRakuten
        '
        Me.tsmenuRakuten.Image = CType(resources.GetObject("tsmenuRakuten.Image"), System.Drawing.Image)
        Me.tsmenuRakuten.Name = "tsmenuRakuten"
        Me.tsmenuRakuten.Size = New System.Drawing.Size(110, 22)
        Me.tsmenuRakuten.Text = "楽天"
        '
        'tsmenuViewTile
        '
        Me.tsmenuViewTile.Name = "tsmenuViewTile"
        Me.tsmenuViewTile.Size = New System.Drawing.Size(267, 22)
        Me.tsmenuViewTile.Text = "タイルビュー(&T)"
        '
        'tsmenuViewDetail
        '
        Me.tsmenuViewDetail.Checked = True
        Me.tsmenuViewDetail.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsmenuViewDetail.Name = "tsmenuViewDetail"
        Me.tsmenuViewDetail.Size = New System.Drawing.Size(267, 22)
        Me.tsmenuViewDetail.Text = "詳細ビュー(&D)"
        '
        'tsmenuViewNewspaper
        '
        Me.tsmenuViewNewspaper.Name = "tsmenuViewNewspaper"
        Me.tsmenuViewNewspaper.Size = New System.Drawing.Size(267, 22)
        Me.tsmenuViewNewspaper.Text = "ニュースペーパービュー(&N)"
        '
        'sp11
        '
        Me.sp11.Name = "sp11"
        Me.sp11.Size = New System.Drawing.Size(264, 6)
        '
        'tsmenuFolderTree
        '
        Me.tsmenuFolderTree.CheckOnClick = True
        Me.tsmenuFolderTree.Name = "tsmenuFolderTree"
        Me.tsmenuFolderTree.ShortcutKeyDisplayString = "Ctrl+T"
        Me.tsmenuFolderTree.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmenuFolderTree.Size = New System.Drawing.Size(267, 22)
        Me.tsmenuFolderTree.Text = "フォルダーツリー(&F)"
        '
        'tsmenuPreviewPane
        '
        Me.tsmenuPreviewPane.CheckOnClick = True
        Me.tsmenuPreviewPane.Name = "tsmenuPreviewPane"
        Me.tsmenuPreviewPane.Size = New System.Drawing.Size(267, 22)
        Me.tsmenuPreviewPane.Text = "プレビューペイン(&P)"
        '
        'tsmenuFindToolBar
        '
        Me.tsmenuFindToolBar.CheckOnClick = True
        Me.tsmenuFindToolBar.Name = "tsmenuFindToolBar"
        Me.tsmenuFindToolBar.Size = New System.Drawing.Size(267, 22)
        Me.tsmenuFindToolBar.Text = "検索ツールバー(&S)"
        '
        'sp12
        '
        Me.sp12.Name = "sp12"
        Me.sp12.Size = New System.Drawing.Size(264, 6)
        '
        'tsmenuOpen
        '
        Me.tsmenuOpen.Name = "tsmenuOpen"
        Me.tsmenuOpen.Size = New System.Drawing.Size(300, 22)
        Me.tsmenuOpen.Text = "開く(&O)"
        '
        'sp15
        '
        Me.sp15.Name = "sp15"
        Me.sp15.Size = New System.Drawing.Size(297, 6)
        '
        'tsmenuGyakujun
        '
        Me.tsmenuGyakujun.Name = "tsmenuGyakujun"
        Me.tsmenuGyakujun.ShortcutKeyDisplayString = "Ctrl+R"
        Me.tsmenuGyakujun.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmenuGyakujun.Size = New System.Drawing.Size(300, 22)
        Me.tsmenuGyakujun.Text = "逆順にする(&V)"
        '
        'tsmenuNext
        '
        Me.tsmenuNext.Name = "tsmenuNext"
        Me.tsmenuNext.ShortcutKeyDisplayString = "Alt+Space"
        Me.tsmenuNext.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.tsmenuNext.Size = New System.Drawing.Size(294, 22)
        Me.tsmenuNext.Text = "次へ(&N)"
        '
        'tsmenuPrev
        '
        Me.tsmenuPrev.Name = "tsmenuPrev"
        Me.tsmenuPrev.ShortcutKeyDisplayString = "Ctrl+Alt+Space"
        Me.tsmenuPrev.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.tsmenuPrev.Size = New System.Drawing.Size(294, 22)
        Me.tsmenuPrev.Text = "前へ(&P)"
        '
        'tsmenuMidokuNext
        '
        Me.tsmenuMidokuNext.Name = "tsmenuMidokuNext"
        Me.tsmenuMidokuNext.ShortcutKeyDisplayString = ""
        Me.tsmenuMidokuNext.Size = New System.Drawing.Size(294, 22)
        Me.tsmenuMidokuNext.Text = "次の未読へ(&U)"
        '
        'tsmenuMidokuPrev
        '
        Me.tsmenuMidokuPrev.Name = "tsmenuMidokuPrev"
        Me.tsmenuMidokuPrev.ShortcutKeyDisplayString = "Ctrl+Shift+Space"
        Me.tsmenuMidokuPrev.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.tsmenuMidokuPrev.Size = New System.Drawing.Size(294, 22)
        Me.tsmenuMidokuPrev.Text = "前の未読へ(&R)"
        '
        'ContextMenuStrip_Tab
        '
        Me.ContextMenuStrip_Tab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tabCloseThis, Me.tabCloseOther, Me.tabSp1, Me.tabNewTab, Me.tabCopyTab})
        Me.ContextMenuStrip_Tab.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_Tab.Size = New System.Drawing.Size(209, 98)
        '
        'tabCloseThis
        '
        Me.tabCloseThis.Image = CType(resources.GetObject("tabCloseThis.Image"), System.Drawing.Image)
        Me.tabCloseThis.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tabCloseThis.Name = "tabCloseThis"
        Me.tabCloseThis.ShortcutKeyDisplayString = "Ctrl+W"
        Me.tabCloseThis.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tabCloseThis.Size = New System.Drawing.Size(208, 22)
        Me.tabCloseThis.Text = "このタブを閉じる"
        '
        'tabCloseOther
        '
        Me.tabCloseOther.Image = CType(resources.GetObject("tabCloseOther.Image"), System.Drawing.Image)
        Me.tabCloseOther.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tabCloseOther.Name = "tabCloseOther"
        Me.tabCloseOther.ShortcutKeyDisplayString = "Ctrl+Alt+W"
        Me.tabCloseOther.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tabCloseOther.Size = New System.Drawing.Size(208, 22)
        Me.tabCloseOther.Text = "他のタブを閉じる"
        '
        'tabSp1
        '
        Me.tabSp1.Name = "tabSp1"
        Me.tabSp1.Size = New System.Drawing.Size(205, 6)
        '
        'tabNewTab
        '
        Me.tabNewTab.Image = CType(resources.GetObject("tabNewTab.Image"), System.Drawing.Image)
        Me.tabNewTab.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tabNewTab.Name = "tabNewTab"
        Me.tabNewTab.ShortcutKeyDisplayString = "Ctrl+T"
        Me.tabNewTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tabNewTab.Size = New System.Drawing.Size(208, 22)
        Me.tabNewTab.Text = "新しいタブ"
        '
        'tabCopyTab
        '
        Me.tabCopyTab.Image = CType(resources.GetObject("tabCopyTab.Image"), System.Drawing.Image)
        Me.tabCopyTab.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tabCopyTab.Name = "tabCopyTab"
        Me.tabCopyTab.ShortcutKeyDisplayString = "Ctrl+K"
        Me.tabCopyTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.tabCopyTab.Size = New System.Drawing.Size(208, 22)
        Me.tabCopyTab.Text = "タブを複製"
        '
        'ContextMenuStrip_Tree
        '
        Me.ContextMenuStrip_Tree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.treeShinki, Me.treeFolder, Me.treeSp1, Me.treeExpand, Me.treeFold, Me.treeSp2, Me.treeFind, Me.treeExtract, Me.treeSp3, Me.treeUpdate, Me.treeAllUpdate, Me.treeSp4, Me.treeValid, Me.treeInvalid, Me.treeAllKidoku, Me.treeSp5, Me.treeDel, Me.treeRename, Me.treeSp6, Me.TreeOptimize, Me.treeProperty})
        Me.ContextMenuStrip_Tree.Name = "ContextMenuStrip_Tree"
        Me.ContextMenuStrip_Tree.Size = New System.Drawing.Size(218, 400)
        '
        'treeShinki
        '
        Me.treeShinki.Image = CType(resources.GetObject("treeShinki.Image"), System.Drawing.Image)
        Me.treeShinki.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeShinki.Name = "treeShinki"
        Me.treeShinki.Size = New System.Drawing.Size(217, 24)
        Me.treeShinki.Text = "新規購読(&N)"
        '
        'treeFolder
        '
        Me.treeFolder.Image = CType(resources.GetObject("treeFolder.Image"), System.Drawing.Image)
        Me.treeFolder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeFolder.Name = "treeFolder"
        Me.treeFolder.Size = New System.Drawing.Size(217, 24)
        Me.treeFolder.Text = "フォルダ作成(&L)"
        '
        'treeSp1
        '
        Me.treeSp1.Name = "treeSp1"
        Me.treeSp1.Size = New System.Drawing.Size(214, 6)
        '
        'treeExpand
        '
        Me.treeExpand.Image = CType(resources.GetObject("treeExpand.Image"), System.Drawing.Image)
        Me.treeExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeExpand.Name = "treeExpand"
        Me.treeExpand.Size = New System.Drawing.Size(217, 24)
        Me.treeExpand.Text = "すべてのフォルダを展開する(&E)"
        '
        'treeFold
        '
        Me.treeFold.Image = CType(resources.GetObject("treeFold.Image"), System.Drawing.Image)
        Me.treeFold.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeFold.Name = "treeFold"
        Me.treeFold.Size = New System.Drawing.Size(217, 24)
        Me.treeFold.Text = "すべてのフォルダを折りたたむ(&C)"
        '
        'treeSp2
        '
        Me.treeSp2.Name = "treeSp2"
        Me.treeSp2.Size = New System.Drawing.Size(214, 6)
        '
        'treeFind
        '
        Me.treeFind.Image = CType(resources.GetObject("treeFind.Image"), System.Drawing.Image)
        Me.treeFind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeFind.Name = "treeFind"
        Me.treeFind.Size = New System.Drawing.Size(217, 24)
        Me.treeFind.Text = "記事を検索(&F)"
        '
        'treeExtract
        '
        Me.treeExtract.Image = CType(resources.GetObject("treeExtract.Image"), System.Drawing.Image)
        Me.treeExtract.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeExtract.Name = "treeExtract"
        Me.treeExtract.Size = New System.Drawing.Size(217, 24)
        Me.treeExtract.Text = "記事を抽出(&E)"
        '
        'treeSp3
        '
        Me.treeSp3.Name = "treeSp3"
        Me.treeSp3.Size = New System.Drawing.Size(214, 6)
        '
        'treeUpdate
        '
        Me.treeUpdate.Image = CType(resources.GetObject("treeUpdate.Image"), System.Drawing.Image)
        Me.treeUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeUpdate.Name = "treeUpdate"
        Me.treeUpdate.Size = New System.Drawing.Size(217, 24)
        Me.treeUpdate.Text = "更新(&F)"
        '
        'treeAllUpdate
        '
        Me.treeAllUpdate.Image = CType(resources.GetObject("treeAllUpdate.Image"), System.Drawing.Image)
        Me.treeAllUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeAllUpdate.Name = "treeAllUpdate"
        Me.treeAllUpdate.Size = New System.Drawing.Size(217, 24)
        Me.treeAllUpdate.Text = "すべて更新(&F)"
        '
        'treeSp4
        '
        Me.treeSp4.Name = "treeSp4"
        Me.treeSp4.Size = New System.Drawing.Size(214, 6)
        '
        'treeValid
        '
        Me.treeValid.Image = CType(resources.GetObject("treeValid.Image"), System.Drawing.Image)
        Me.treeValid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeValid.Name = "treeValid"
        Me.treeValid.Size = New System.Drawing.Size(217, 24)
        Me.treeValid.Text = "有効にする(&V)"
        '
        'treeInvalid
        '
        Me.treeInvalid.Image = CType(resources.GetObject("treeInvalid.Image"), System.Drawing.Image)
        Me.treeInvalid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeInvalid.Name = "treeInvalid"
        Me.treeInvalid.Size = New System.Drawing.Size(217, 24)
        Me.treeInvalid.Text = "無効にする(&S)"
        '
        'treeAllKidoku
        '
        Me.treeAllKidoku.Image = CType(resources.GetObject("treeAllKidoku.Image"), System.Drawing.Image)
        Me.treeAllKidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeAllKidoku.Name = "treeAllKidoku"
        Me.treeAllKidoku.Size = New System.Drawing.Size(217, 24)
        Me.treeAllKidoku.Text = "すべて既読にする(&K)"
        '
        'treeSp5
        '
        Me.treeSp5.Name = "treeSp5"
        Me.treeSp5.Size = New System.Drawing.Size(214, 6)
        '
        'treeDel
        '
        Me.treeDel.Image = CType(resources.GetObject("treeDel.Image"), System.Drawing.Image)
        Me.treeDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeDel.Name = "treeDel"
        Me.treeDel.Size = New System.Drawing.Size(217, 24)
        Me.treeDel.Text = "サイトを削除(&D)"
        '
        'treeRename
        '
        Me.treeRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeRename.Name = "treeRename"
        Me.treeRename.Size = New System.Drawing.Size(217, 24)
        Me.treeRename.Text = "名前の変更(&M)"
        '
        'treeSp6
        '
        Me.treeSp6.Name = "treeSp6"
        Me.treeSp6.Size = New System.Drawing.Size(214, 6)
        '
        'TreeOptimize
        '
        Me.TreeOptimize.Image = CType(resources.GetObject("TreeOptimize.Image"), System.Drawing.Image)
        Me.TreeOptimize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TreeOptimize.Name = "TreeOptimize"
        Me.TreeOptimize.Size = New System.Drawing.Size(217, 24)
        Me.TreeOptimize.Text = "DBファイルの最適化(&O)"
        '
        'treeProperty
        '
        Me.treeProperty.Image = CType(resources.GetObject("treeProperty.Image"), System.Drawing.Image)
        Me.treeProperty.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.treeProperty.Name = "treeProperty"
        Me.treeProperty.Size = New System.Drawing.Size(217, 24)
        Me.treeProperty.Text = "プロパティ(&R)"
        '
        'ImageList_Grid
        '
        Me.ImageList_Grid.ImageStream = CType(resources.GetObject("ImageList_Grid.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Grid.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Grid.Images.SetKeyName(0, "grid_kidoku.png")
        Me.ImageList_Grid.Images.SetKeyName(1, "grid_midoku.png")
        Me.ImageList_Grid.Images.SetKeyName(2, "spacer.gif")
        Me.ImageList_Grid.Images.SetKeyName(3, "grid_mark1.png")
        Me.ImageList_Grid.Images.SetKeyName(4, "grid_mark2.png")
        Me.ImageList_Grid.Images.SetKeyName(5, "grid_mark3.png")
        Me.ImageList_Grid.Images.SetKeyName(6, "grid_mark4.png")
        Me.ImageList_Grid.Images.SetKeyName(7, "grid_mark5.png")
        '
        'ContextMenuStrip_Grid
        '
        Me.ContextMenuStrip_Grid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.gridKidoku, Me.gridMidoku, Me.GridSp1, Me.gridMarkOn1, Me.gridMarkOn2, Me.gridMarkOn3, Me.gridMarkOn4, Me.gridMarkOn5, Me.gridMarkOff, Me.GridSp2, Me.gridUrlCopy, Me.gridMemo, Me.GridSp3, Me.gridDel})
        Me.ContextMenuStrip_Grid.Name = "ContextMenuStrip_Grid"
        Me.ContextMenuStrip_Grid.Size = New System.Drawing.Size(164, 286)
        '
        'gridKidoku
        '
        Me.gridKidoku.Image = CType(resources.GetObject("gridKidoku.Image"), System.Drawing.Image)
        Me.gridKidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridKidoku.Name = "gridKidoku"
        Me.gridKidoku.Size = New System.Drawing.Size(163, 22)
        Me.gridKidoku.Text = "既読にする(&R)"
        '
        'gridMidoku
        '
        Me.gridMidoku.Image = CType(resources.GetObject("gridMidoku.Image"), System.Drawing.Image)
        Me.gridMidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMidoku.Name = "gridMidoku"
        Me.gridMidoku.Size = New System.Drawing.Size(163, 22)
        Me.gridMidoku.Text = "未読にする(&U)"
        '
        'GridSp1
        '
        Me.GridSp1.Name = "GridSp1"
        Me.GridSp1.Size = New System.Drawing.Size(160, 6)
        '
        'gridMarkOn1
        '
        Me.gridMarkOn1.Image = CType(resources.GetObject("gridMarkOn1.Image"), System.Drawing.Image)
        Me.gridMarkOn1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMarkOn1.Name = "gridMarkOn1"
        Me.gridMarkOn1.Size = New System.Drawing.Size(163, 22)
        Me.gridMarkOn1.Text = "マーク 青(&1)"
        '
        'gridMarkOn2
        '
        Me.gridMarkOn2.Image = CType(resources.GetObject("gridMarkOn2.Image"), System.Drawing.Image)
        Me.gridMarkOn2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMarkOn2.Name = "gridMarkOn2"
        Me.gridMarkOn2.Size = New System.Drawing.Size(163, 22)
        Me.gridMarkOn2.Text = "マーク 緑(&2)"
        '
        'gridMarkOn3
        '
        Me.gridMarkOn3.Image = CType(resources.GetObject("gridMarkOn3.Image"), System.Drawing.Image)
        Me.gridMarkOn3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMarkOn3.Name = "gridMarkOn3"
        Me.gridMarkOn3.Size = New System.Drawing.Size(163, 22)
        Me.gridMarkOn3.Text = "マーク オレンジ(&3)"
        '
        'gridMarkOn4
        '
        Me.gridMarkOn4.Image = CType(resources.GetObject("gridMarkOn4.Image"), System.Drawing.Image)
        Me.gridMarkOn4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMarkOn4.Name = "gridMarkOn4"
        Me.gridMarkOn4.Size = New System.Drawing.Size(163, 22)
        Me.gridMarkOn4.Text = "マーク 赤(&4)"
        '
        'gridMarkOn5
        '
        Me.gridMarkOn5.Image = CType(resources.GetObject("gridMarkOn5.Image"), System.Drawing.Image)
        Me.gridMarkOn5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMarkOn5.Name = "gridMarkOn5"
        Me.gridMarkOn5.Size = New System.Drawing.Size(163, 22)
        Me.gridMarkOn5.Text = "マーク 紫(&5)"
        '
        'gridMarkOff
        '
        Me.gridMarkOff.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMarkOff.Name = "gridMarkOff"
        Me.gridMarkOff.Size = New System.Drawing.Size(163, 22)
        Me.gridMarkOff.Text = "マークを外す(&T)"
        '
        'GridSp2
        '
        Me.GridSp2.Name = "GridSp2"
        Me.GridSp2.Size = New System.Drawing.Size(160, 6)
        '
        'gridUrlCopy
        '
        Me.gridUrlCopy.Image = CType(resources.GetObject("gridUrlCopy.Image"), System.Drawing.Image)
        Me.gridUrlCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridUrlCopy.Name = "gridUrlCopy"
        Me.gridUrlCopy.Size = New System.Drawing.Size(163, 22)
        Me.gridUrlCopy.Text = "URLをコピーする(&B)"
        '
        'gridMemo
        '
        Me.gridMemo.Image = CType(resources.GetObject("gridMemo.Image"), System.Drawing.Image)
        Me.gridMemo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridMemo.Name = "gridMemo"
        Me.gridMemo.Size = New System.Drawing.Size(163, 22)
        Me.gridMemo.Text = "メモを入力する(&I)"
        '
        'GridSp3
        '
        Me.GridSp3.Name = "GridSp3"
        Me.GridSp3.Size = New System.Drawing.Size(160, 6)
        '
        'gridDel
        '
        Me.gridDel.Image = CType(resources.GetObject("gridDel.Image"), System.Drawing.Image)
        Me.gridDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.gridDel.Name = "gridDel"
        Me.gridDel.Size = New System.Drawing.Size(163, 22)
        Me.gridDel.Text = "記事を削除(&D)"
        '
        'Timer_Upd
        '
        Me.Timer_Upd.Interval = 500
        '
        'ImageList_Menu
        '
        Me.ImageList_Menu.ImageStream = CType(resources.GetObject("ImageList_Menu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Menu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Menu.Images.SetKeyName(0, "flag_r.gif")
        Me.ImageList_Menu.Images.SetKeyName(1, "kidoku.png")
        Me.ImageList_Menu.Images.SetKeyName(2, "nextselunread.gif")
        Me.ImageList_Menu.Images.SetKeyName(3, "ie.png")
        Me.ImageList_Menu.Images.SetKeyName(4, "earth5.png")
        Me.ImageList_Menu.Images.SetKeyName(5, "folder5.png")
        Me.ImageList_Menu.Images.SetKeyName(6, "folder6.png")
        Me.ImageList_Menu.Images.SetKeyName(7, "scroll2.png")
        Me.ImageList_Menu.Images.SetKeyName(8, "scroll1.png")
        Me.ImageList_Menu.Images.SetKeyName(9, "ie5.png")
        Me.ImageList_Menu.Images.SetKeyName(10, "earth4.png")
        Me.ImageList_Menu.Images.SetKeyName(11, "docs4.png")
        Me.ImageList_Menu.Images.SetKeyName(12, "htmldoc6.png")
        '
        'tsmenuFile
        '
        Me.tsmenuFile.Checked = True
        Me.tsmenuFile.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsmenuFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuShinkiFeed, Me.tsmenuFolder, Me.sp5, Me.tsmenuImport, Me.tsmenuExport, Me.sp6, Me.tsmenuSiteDel, Me.tsmenuRename, Me.tsmenuOptimize, Me.tsmenuProperty, Me.sp7, Me.tsmenuQuit})
        Me.tsmenuFile.Name = "tsmenuFile"
        Me.tsmenuFile.ShortcutKeyDisplayString = ""
        Me.tsmenuFile.Size = New System.Drawing.Size(66, 20)
        Me.tsmenuFile.Text = "ファイル(&F)"
        '
        'tsmenuShinkiFeed
        '
        Me.tsmenuShinkiFeed.Image = CType(resources.GetObject("tsmenuShinkiFeed.Image"), System.Drawing.Image)
        Me.tsmenuShinkiFeed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuShinkiFeed.Name = "tsmenuShinkiFeed"
        Me.tsmenuShinkiFeed.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuShinkiFeed.Text = "新規購読(&N)"
        '
        'tsmenuFolder
        '
        Me.tsmenuFolder.Image = CType(resources.GetObject("tsmenuFolder.Image"), System.Drawing.Image)
        Me.tsmenuFolder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuFolder.Name = "tsmenuFolder"
        Me.tsmenuFolder.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuFolder.Text = "フォルダ作成(&F)"
        '
        'sp5
        '
        Me.sp5.Name = "sp5"
        Me.sp5.Size = New System.Drawing.Size(213, 6)
        '
        'tsmenuImport
        '
        Me.tsmenuImport.Image = CType(resources.GetObject("tsmenuImport.Image"), System.Drawing.Image)
        Me.tsmenuImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuImport.Name = "tsmenuImport"
        Me.tsmenuImport.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuImport.Text = "OPMLインポート(&I)"
        '
        'tsmenuExport
        '
        Me.tsmenuExport.Image = CType(resources.GetObject("tsmenuExport.Image"), System.Drawing.Image)
        Me.tsmenuExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuExport.Name = "tsmenuExport"
        Me.tsmenuExport.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuExport.Text = "OPMLエクスポート(&E)"
        '
        'sp6
        '
        Me.sp6.Name = "sp6"
        Me.sp6.Size = New System.Drawing.Size(213, 6)
        '
        'tsmenuSiteDel
        '
        Me.tsmenuSiteDel.Image = CType(resources.GetObject("tsmenuSiteDel.Image"), System.Drawing.Image)
        Me.tsmenuSiteDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuSiteDel.Name = "tsmenuSiteDel"
        Me.tsmenuSiteDel.ShortcutKeyDisplayString = ""
        Me.tsmenuSiteDel.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuSiteDel.Text = "サイトを削除(&D)"
        '
        'tsmenuRename
        '
        Me.tsmenuRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuRename.Name = "tsmenuRename"
        Me.tsmenuRename.ShortcutKeyDisplayString = "F2"
        Me.tsmenuRename.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmenuRename.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuRename.Text = "名前の変更(&M)"
        '
        'tsmenuOptimize
        '
        Me.tsmenuOptimize.Image = CType(resources.GetObject("tsmenuOptimize.Image"), System.Drawing.Image)
        Me.tsmenuOptimize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuOptimize.Name = "tsmenuOptimize"
        Me.tsmenuOptimize.ShortcutKeyDisplayString = "Alt+O"
        Me.tsmenuOptimize.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmenuOptimize.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuOptimize.Text = "DBファイルの最適化(&O)"
        '
        'tsmenuProperty
        '
        Me.tsmenuProperty.Image = CType(resources.GetObject("tsmenuProperty.Image"), System.Drawing.Image)
        Me.tsmenuProperty.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuProperty.Name = "tsmenuProperty"
        Me.tsmenuProperty.ShortcutKeyDisplayString = "Alt+P"
        Me.tsmenuProperty.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmenuProperty.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuProperty.Text = "プロパティ(&R)"
        '
        'sp7
        '
        Me.sp7.Name = "sp7"
        Me.sp7.Size = New System.Drawing.Size(213, 6)
        '
        'tsmenuQuit
        '
        Me.tsmenuQuit.Image = CType(resources.GetObject("tsmenuQuit.Image"), System.Drawing.Image)
        Me.tsmenuQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuQuit.Name = "tsmenuQuit"
        Me.tsmenuQuit.Size = New System.Drawing.Size(216, 22)
        Me.tsmenuQuit.Text = "終了(&X)"
        '
        'tsmenuEdit
        '
        Me.tsmenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuFind, Me.tsmenuExtract, Me.sp9, Me.tsmenuCut, Me.tsmenuCopy, Me.tsmenuPaste, Me.sp10, Me.tsmenuSelectAll})
        Me.tsmenuEdit.Name = "tsmenuEdit"
        Me.tsmenuEdit.Size = New System.Drawing.Size(56, 20)
        Me.tsmenuEdit.Text = "編集(&E)"
        '
        'tsmenuFind
        '
        Me.tsmenuFind.Image = CType(resources.GetObject("tsmenuFind.Image"), System.Drawing.Image)
        Me.tsmenuFind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuFind.Name = "tsmenuFind"
        Me.tsmenuFind.ShortcutKeyDisplayString = "Ctrl+F"
        Me.tsmenuFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmenuFind.Size = New System.Drawing.Size(179, 22)
        Me.tsmenuFind.Text = "記事を検索(&F)"
        '
        'tsmenuExtract
        '
        Me.tsmenuExtract.Image = CType(resources.GetObject("tsmenuExtract.Image"), System.Drawing.Image)
        Me.tsmenuExtract.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuExtract.Name = "tsmenuExtract"
        Me.tsmenuExtract.ShortcutKeyDisplayString = "Ctrl+E"
        Me.tsmenuExtract.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmenuExtract.Size = New System.Drawing.Size(179, 22)
        Me.tsmenuExtract.Text = "記事を抽出(&E)"
        '
        'sp9
        '
        Me.sp9.Name = "sp9"
        Me.sp9.Size = New System.Drawing.Size(176, 6)
        '
        'tsmenuCut
        '
        Me.tsmenuCut.Image = CType(resources.GetObject("tsmenuCut.Image"), System.Drawing.Image)
        Me.tsmenuCut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuCut.Name = "tsmenuCut"
        Me.tsmenuCut.ShortcutKeyDisplayString = "Ctrl+X"
        Me.tsmenuCut.Size = New System.Drawing.Size(179, 22)
        Me.tsmenuCut.Text = "カット(&T)"
        '
        'tsmenuCopy
        '
        Me.tsmenuCopy.Image = CType(resources.GetObject("tsmenuCopy.Image"), System.Drawing.Image)
        Me.tsmenuCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuCopy.Name = "tsmenuCopy"
        Me.tsmenuCopy.ShortcutKeyDisplayString = "Ctrl+C"
        Me.tsmenuCopy.Size = New System.Drawing.Size(179, 22)
        Me.tsmenuCopy.Text = "コピー(&C)"
        '
        'tsmenuPaste
        '
        Me.tsmenuPaste.Image = CType(resources.GetObject("tsmenuPaste.Image"), System.Drawing.Image)
        Me.tsmenuPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuPaste.Name = "tsmenuPaste"
        Me.tsmenuPaste.ShortcutKeyDisplayString = "Ctrl+V"
        Me.tsmenuPaste.Size = New System.Drawing.Size(179, 22)
        Me.tsmenuPaste.Text = "ペースト(&P)"
        '
        'sp10
        '
        Me.sp10.Name = "sp10"
        Me.sp10.Size = New System.Drawing.Size(176, 6)
        '
        'tsmenuSelectAll
        '
        Me.tsmenuSelectAll.Image = CType(resources.GetObject("tsmenuSelectAll.Image"), System.Drawing.Image)
        Me.tsmenuSelectAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuSelectAll.Name = "tsmenuSelectAll"
        Me.tsmenuSelectAll.ShortcutKeyDisplayString = "Ctrl+A"
        Me.tsmenuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmenuSelectAll.Size = New System.Drawing.Size(179, 22)
        Me.tsmenuSelectAll.Text = "すべて選択(&A)"
        '
        'tsmenuView
        '
        Me.tsmenuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuMaximum, Me.sp13, Me.tsmenuUpdate, Me.tsmenuUpdAll})
        Me.tsmenuView.Name = "tsmenuView"
        Me.tsmenuView.Size = New System.Drawing.Size(59, 20)
        Me.tsmenuView.Text = "ビュー(&V)"
        '
        'tsmenuMaximum
        '
        Me.tsmenuMaximum.Image = CType(resources.GetObject("tsmenuMaximum.Image"), System.Drawing.Image)
        Me.tsmenuMaximum.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMaximum.Name = "tsmenuMaximum"
        Me.tsmenuMaximum.ShortcutKeyDisplayString = "F11"
        Me.tsmenuMaximum.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmenuMaximum.Size = New System.Drawing.Size(212, 24)
        Me.tsmenuMaximum.Text = "プレビューを最大化(&M)"
        '
        'sp13
        '
        Me.sp13.Name = "sp13"
        Me.sp13.Size = New System.Drawing.Size(209, 6)
        '
        'tsmenuUpdate
        '
        Me.tsmenuUpdate.Image = CType(resources.GetObject("tsmenuUpdate.Image"), System.Drawing.Image)
        Me.tsmenuUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuUpdate.Name = "tsmenuUpdate"
        Me.tsmenuUpdate.ShortcutKeyDisplayString = "Ctrl+F5"
        Me.tsmenuUpdate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmenuUpdate.Size = New System.Drawing.Size(212, 24)
        Me.tsmenuUpdate.Text = "更新(&R)"
        '
        'tsmenuUpdAll
        '
        Me.tsmenuUpdAll.Image = CType(resources.GetObject("tsmenuUpdAll.Image"), System.Drawing.Image)
        Me.tsmenuUpdAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuUpdAll.Name = "tsmenuUpdAll"
        Me.tsmenuUpdAll.ShortcutKeyDisplayString = "Ctrl+Shift+F5"
        Me.tsmenuUpdAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmenuUpdAll.Size = New System.Drawing.Size(212, 24)
        Me.tsmenuUpdAll.Text = "すべて更新(&A)"
        '
        'tsmenuMessage
        '
        Me.tsmenuMessage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuOpenItem, Me.tsmenuNextItem, Me.msg_sp1, Me.tsmenuFolderMidoku, Me.tsmenuFolderMark, Me.msg_sp2, Me.tsmenuNextSelRow, Me.tsmenuNextSelUnread, Me.msg_sp3, Me.tsmenuMidoku, Me.tsmenuKidoku, Me.tsmenuKidokuAll, Me.msg_sp4, Me.tsmenuMarkOn1, Me.tsmenuMarkOn2, Me.tsmenuMarkOn3, Me.tsmenuMarkOn4, Me.tsmenuMarkOn5, Me.tsmenuMarkOff, Me.msg_sp5, Me.tsmenuUrlCopy, Me.tsmenuMemo, Me.msg_sp6, Me.tsmenuItemDel})
        Me.tsmenuMessage.Name = "tsmenuMessage"
        Me.tsmenuMessage.Size = New System.Drawing.Size(79, 20)
        Me.tsmenuMessage.Text = "メッセージ(&M)"
        '
        'tsmenuOpenItem
        '
        Me.tsmenuOpenItem.Image = CType(resources.GetObject("tsmenuOpenItem.Image"), System.Drawing.Image)
        Me.tsmenuOpenItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuOpenItem.Name = "tsmenuOpenItem"
        Me.tsmenuOpenItem.ShortcutKeyDisplayString = "Space"
        Me.tsmenuOpenItem.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuOpenItem.Text = "記事を開く(&O)"
        '
        'tsmenuNextItem
        '
        Me.tsmenuNextItem.Image = CType(resources.GetObject("tsmenuNextItem.Image"), System.Drawing.Image)
        Me.tsmenuNextItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuNextItem.Name = "tsmenuNextItem"
        Me.tsmenuNextItem.ShortcutKeyDisplayString = "Ctrl+Space"
        Me.tsmenuNextItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.tsmenuNextItem.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuNextItem.Text = "次の記事へ(&N)"
        '
        'msg_sp1
        '
        Me.msg_sp1.Name = "msg_sp1"
        Me.msg_sp1.Size = New System.Drawing.Size(236, 6)
        '
        'tsmenuFolderMidoku
        '
        Me.tsmenuFolderMidoku.Checked = True
        Me.tsmenuFolderMidoku.CheckOnClick = True
        Me.tsmenuFolderMidoku.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsmenuFolderMidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuFolderMidoku.Name = "tsmenuFolderMidoku"
        Me.tsmenuFolderMidoku.ShortcutKeyDisplayString = ""
        Me.tsmenuFolderMidoku.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuFolderMidoku.Text = "フォルダ選択：未読表示(&F)"
        '
        'tsmenuFolderMark
        '
        Me.tsmenuFolderMark.CheckOnClick = True
        Me.tsmenuFolderMark.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuFolderMark.Name = "tsmenuFolderMark"
        Me.tsmenuFolderMark.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuFolderMark.Text = "フォルダ選択：未読＋マーク表示(&M)"
        '
        'msg_sp2
        '
        Me.msg_sp2.Name = "msg_sp2"
        Me.msg_sp2.Size = New System.Drawing.Size(236, 6)
        '
        'tsmenuNextSelRow
        '
        Me.tsmenuNextSelRow.Checked = True
        Me.tsmenuNextSelRow.CheckOnClick = True
        Me.tsmenuNextSelRow.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsmenuNextSelRow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuNextSelRow.Name = "tsmenuNextSelRow"
        Me.tsmenuNextSelRow.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuNextSelRow.Text = "次の記事選択：既読/未読記事(&X)"
        '
        'tsmenuNextSelUnread
        '
        Me.tsmenuNextSelUnread.CheckOnClick = True
        Me.tsmenuNextSelUnread.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuNextSelUnread.Name = "tsmenuNextSelUnread"
        Me.tsmenuNextSelUnread.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuNextSelUnread.Text = "次の記事選択：未読記事(&Y)"
        '
        'msg_sp3
        '
        Me.msg_sp3.Name = "msg_sp3"
        Me.msg_sp3.Size = New System.Drawing.Size(236, 6)
        '
        'tsmenuMidoku
        '
        Me.tsmenuMidoku.Image = CType(resources.GetObject("tsmenuMidoku.Image"), System.Drawing.Image)
        Me.tsmenuMidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMidoku.Name = "tsmenuMidoku"
        Me.tsmenuMidoku.ShortcutKeyDisplayString = "Ctrl+U"
        Me.tsmenuMidoku.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tsmenuMidoku.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMidoku.Text = "未読にする(&U)"
        '
        'tsmenuKidoku
        '
        Me.tsmenuKidoku.Image = CType(resources.GetObject("tsmenuKidoku.Image"), System.Drawing.Image)
        Me.tsmenuKidoku.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuKidoku.Name = "tsmenuKidoku"
        Me.tsmenuKidoku.ShortcutKeyDisplayString = "Ctrl+Q"
        Me.tsmenuKidoku.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.tsmenuKidoku.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuKidoku.Text = "既読にする(&R)"
        '
        'tsmenuKidokuAll
        '
        Me.tsmenuKidokuAll.Image = CType(resources.GetObject("tsmenuKidokuAll.Image"), System.Drawing.Image)
        Me.tsmenuKidokuAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuKidokuAll.Name = "tsmenuKidokuAll"
        Me.tsmenuKidokuAll.ShortcutKeyDisplayString = "Ctrl+Shift+Q"
        Me.tsmenuKidokuAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.tsmenuKidokuAll.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuKidokuAll.Text = "すべて既読にする(&A)"
        '
        'msg_sp4
        '
        Me.msg_sp4.Name = "msg_sp4"
        Me.msg_sp4.Size = New System.Drawing.Size(236, 6)
        '
        'tsmenuMarkOn1
        '
        Me.tsmenuMarkOn1.Image = CType(resources.GetObject("tsmenuMarkOn1.Image"), System.Drawing.Image)
        Me.tsmenuMarkOn1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMarkOn1.Name = "tsmenuMarkOn1"
        Me.tsmenuMarkOn1.ShortcutKeyDisplayString = "Ctrl+1"
        Me.tsmenuMarkOn1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.tsmenuMarkOn1.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMarkOn1.Text = "マーク 青(&1)"
        '
        'tsmenuMarkOn2
        '
        Me.tsmenuMarkOn2.Image = CType(resources.GetObject("tsmenuMarkOn2.Image"), System.Drawing.Image)
        Me.tsmenuMarkOn2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMarkOn2.Name = "tsmenuMarkOn2"
        Me.tsmenuMarkOn2.ShortcutKeyDisplayString = "Ctrl+2"
        Me.tsmenuMarkOn2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.tsmenuMarkOn2.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMarkOn2.Text = "マーク 緑(&2)"
        '
        'tsmenuMarkOn3
        '
        Me.tsmenuMarkOn3.Image = CType(resources.GetObject("tsmenuMarkOn3.Image"), System.Drawing.Image)
        Me.tsmenuMarkOn3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMarkOn3.Name = "tsmenuMarkOn3"
        Me.tsmenuMarkOn3.ShortcutKeyDisplayString = "Ctrl+3"
        Me.tsmenuMarkOn3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.tsmenuMarkOn3.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMarkOn3.Text = "マーク オレンジ(&3)"
        '
        'tsmenuMarkOn4
        '
        Me.tsmenuMarkOn4.Image = CType(resources.GetObject("tsmenuMarkOn4.Image"), System.Drawing.Image)
        Me.tsmenuMarkOn4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMarkOn4.Name = "tsmenuMarkOn4"
        Me.tsmenuMarkOn4.ShortcutKeyDisplayString = "Ctrl+4"
        Me.tsmenuMarkOn4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.tsmenuMarkOn4.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMarkOn4.Text = "マーク 赤(&4)"
        '
        'tsmenuMarkOn5
        '
        Me.tsmenuMarkOn5.Image = CType(resources.GetObject("tsmenuMarkOn5.Image"), System.Drawing.Image)
        Me.tsmenuMarkOn5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMarkOn5.Name = "tsmenuMarkOn5"
        Me.tsmenuMarkOn5.ShortcutKeyDisplayString = "Ctrl+5"
        Me.tsmenuMarkOn5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.tsmenuMarkOn5.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMarkOn5.Text = "マーク 紫(&5)"
        '
        'tsmenuMarkOff
        '
        Me.tsmenuMarkOff.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMarkOff.Name = "tsmenuMarkOff"
        Me.tsmenuMarkOff.ShortcutKeyDisplayString = "Ctrl+0"
        Me.tsmenuMarkOff.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D0), System.Windows.Forms.Keys)
        Me.tsmenuMarkOff.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMarkOff.Text = "マークを外す(&T)"
        '
        'msg_sp5
        '
        Me.msg_sp5.Name = "msg_sp5"
        Me.msg_sp5.Size = New System.Drawing.Size(236, 6)
        '
        'tsmenuUrlCopy
        '
        Me.tsmenuUrlCopy.Image = CType(resources.GetObject("tsmenuUrlCopy.Image"), System.Drawing.Image)
        Me.tsmenuUrlCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuUrlCopy.Name = "tsmenuUrlCopy"
        Me.tsmenuUrlCopy.ShortcutKeyDisplayString = "Ctrl+B"
        Me.tsmenuUrlCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmenuUrlCopy.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuUrlCopy.Text = "URLをコピーする(&B)"
        '
        'tsmenuMemo
        '
        Me.tsmenuMemo.Image = CType(resources.GetObject("tsmenuMemo.Image"), System.Drawing.Image)
        Me.tsmenuMemo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuMemo.Name = "tsmenuMemo"
        Me.tsmenuMemo.ShortcutKeyDisplayString = "Ctrl+I"
        Me.tsmenuMemo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmenuMemo.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuMemo.Text = "メモを入力する(&I)"
        '
        'msg_sp6
        '
        Me.msg_sp6.Name = "msg_sp6"
        Me.msg_sp6.Size = New System.Drawing.Size(236, 6)
        '
        'tsmenuItemDel
        '
        Me.tsmenuItemDel.Image = CType(resources.GetObject("tsmenuItemDel.Image"), System.Drawing.Image)
        Me.tsmenuItemDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuItemDel.Name = "tsmenuItemDel"
        Me.tsmenuItemDel.ShortcutKeyDisplayString = "Del"
        Me.tsmenuItemDel.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.tsmenuItemDel.Size = New System.Drawing.Size(239, 22)
        Me.tsmenuItemDel.Text = "記事を削除(&D)"
        '
        'tsmenuBrowser
        '
        Me.tsmenuBrowser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuWebHome, Me.brs_sp1, Me.tsmenuWebGoBack, Me.tsmenuWebGoFwd, Me.brs_sp2, Me.tsmenuWebStop, Me.tsmenuWebReload, Me.brs_sp3, Me.tsmenuWebZoomIn, Me.tsmenuWebZoomOut, Me.tsmenuWebZoom100, Me.brs_sp4, Me.tsmenuSaveHtml, Me.tsmenuSaveMht, Me.brs_sp5, Me.tsmenuOpenExtBrowser})
        Me.tsmenuBrowser.Name = "tsmenuBrowser"
        Me.tsmenuBrowser.Size = New System.Drawing.Size(69, 20)
        Me.tsmenuBrowser.Text = "ブラウザ(&B)"
        '
        'tsmenuWebHome
        '
        Me.tsmenuWebHome.Image = CType(resources.GetObject("tsmenuWebHome.Image"), System.Drawing.Image)
        Me.tsmenuWebHome.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebHome.Name = "tsmenuWebHome"
        Me.tsmenuWebHome.ShortcutKeyDisplayString = "Ctrl+Home"
        Me.tsmenuWebHome.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebHome.Text = "ホームページ(&H)"
        '
        'brs_sp1
        '
        Me.brs_sp1.Name = "brs_sp1"
        Me.brs_sp1.Size = New System.Drawing.Size(310, 6)
        '
        'tsmenuWebGoBack
        '
        Me.tsmenuWebGoBack.Image = CType(resources.GetObject("tsmenuWebGoBack.Image"), System.Drawing.Image)
        Me.tsmenuWebGoBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebGoBack.Name = "tsmenuWebGoBack"
        Me.tsmenuWebGoBack.ShortcutKeyDisplayString = "Ctrl+Left"
        Me.tsmenuWebGoBack.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebGoBack.Text = "前に戻る(&P)"
        '
        'tsmenuWebGoFwd
        '
        Me.tsmenuWebGoFwd.Image = CType(resources.GetObject("tsmenuWebGoFwd.Image"), System.Drawing.Image)
        Me.tsmenuWebGoFwd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebGoFwd.Name = "tsmenuWebGoFwd"
        Me.tsmenuWebGoFwd.ShortcutKeyDisplayString = "Ctrl+Right"
        Me.tsmenuWebGoFwd.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebGoFwd.Text = "次に進む(&N)"
        '
        'brs_sp2
        '
        Me.brs_sp2.Name = "brs_sp2"
        Me.brs_sp2.Size = New System.Drawing.Size(310, 6)
        '
        'tsmenuWebStop
        '
        Me.tsmenuWebStop.Image = CType(resources.GetObject("tsmenuWebStop.Image"), System.Drawing.Image)
        Me.tsmenuWebStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebStop.Name = "tsmenuWebStop"
        Me.tsmenuWebStop.ShortcutKeyDisplayString = ""
        Me.tsmenuWebStop.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebStop.Text = "中止(&S)"
        '
        'tsmenuWebReload
        '
        Me.tsmenuWebReload.Image = CType(resources.GetObject("tsmenuWebReload.Image"), System.Drawing.Image)
        Me.tsmenuWebReload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebReload.Name = "tsmenuWebReload"
        Me.tsmenuWebReload.ShortcutKeyDisplayString = "F5"
        Me.tsmenuWebReload.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebReload.Text = "更新(&R)"
        '
        'brs_sp3
        '
        Me.brs_sp3.Name = "brs_sp3"
        Me.brs_sp3.Size = New System.Drawing.Size(310, 6)
        '
        'tsmenuWebZoomIn
        '
        Me.tsmenuWebZoomIn.Image = CType(resources.GetObject("tsmenuWebZoomIn.Image"), System.Drawing.Image)
        Me.tsmenuWebZoomIn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebZoomIn.Name = "tsmenuWebZoomIn"
        Me.tsmenuWebZoomIn.ShortcutKeyDisplayString = "Ctrl+Up"
        Me.tsmenuWebZoomIn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.tsmenuWebZoomIn.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebZoomIn.Text = "拡大(&I)"
        '
        'tsmenuWebZoomOut
        '
        Me.tsmenuWebZoomOut.Image = CType(resources.GetObject("tsmenuWebZoomOut.Image"), System.Drawing.Image)
        Me.tsmenuWebZoomOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebZoomOut.Name = "tsmenuWebZoomOut"
        Me.tsmenuWebZoomOut.ShortcutKeyDisplayString = "Ctrl+Down"
        Me.tsmenuWebZoomOut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.tsmenuWebZoomOut.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebZoomOut.Text = "縮小(&O)"
        '
        'tsmenuWebZoom100
        '
        Me.tsmenuWebZoom100.Image = CType(resources.GetObject("tsmenuWebZoom100.Image"), System.Drawing.Image)
        Me.tsmenuWebZoom100.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuWebZoom100.Name = "tsmenuWebZoom100"
        Me.tsmenuWebZoom100.ShortcutKeyDisplayString = "Ctrl+1"
        Me.tsmenuWebZoom100.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.NumPad1), System.Windows.Forms.Keys)
        Me.tsmenuWebZoom100.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuWebZoom100.Text = "100%(&Z)"
        '
        'brs_sp4
        '
        Me.brs_sp4.Name = "brs_sp4"
        Me.brs_sp4.Size = New System.Drawing.Size(310, 6)
        '
        'tsmenuSaveHtml
        '
        Me.tsmenuSaveHtml.Image = CType(resources.GetObject("tsmenuSaveHtml.Image"), System.Drawing.Image)
        Me.tsmenuSaveHtml.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuSaveHtml.Name = "tsmenuSaveHtml"
        Me.tsmenuSaveHtml.ShortcutKeyDisplayString = "Ctrl+S"
        Me.tsmenuSaveHtml.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmenuSaveHtml.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuSaveHtml.Text = "HTMLファイルを保存(&T)"
        '
        'tsmenuSaveMht
        '
        Me.tsmenuSaveMht.Image = CType(resources.GetObject("tsmenuSaveMht.Image"), System.Drawing.Image)
        Me.tsmenuSaveMht.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuSaveMht.Name = "tsmenuSaveMht"
        Me.tsmenuSaveMht.ShortcutKeyDisplayString = "Ctrl+Shift+S"
        Me.tsmenuSaveMht.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmenuSaveMht.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuSaveMht.Text = "MHT(画像付単一ファイル)を保存(&M)"
        '
        'brs_sp5
        '
        Me.brs_sp5.Name = "brs_sp5"
        Me.brs_sp5.Size = New System.Drawing.Size(310, 6)
        '
        'tsmenuOpenExtBrowser
        '
        Me.tsmenuOpenExtBrowser.Image = CType(resources.GetObject("tsmenuOpenExtBrowser.Image"), System.Drawing.Image)
        Me.tsmenuOpenExtBrowser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuOpenExtBrowser.Name = "tsmenuOpenExtBrowser"
        Me.tsmenuOpenExtBrowser.ShortcutKeyDisplayString = "Ctrl+L"
        Me.tsmenuOpenExtBrowser.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmenuOpenExtBrowser.Size = New System.Drawing.Size(313, 22)
        Me.tsmenuOpenExtBrowser.Text = "外部ブラウザで開く(&E)"
        '
        'tsmenuTool
        '
        Me.tsmenuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuOption, Me.tsmenuVerInfo, Me.tsmenuSPZoomIn, Me.tsmenuSPZoomOut, Me.tsmenuSPPageUp, Me.tsmenuSPPageDown})
        Me.tsmenuTool.Name = "tsmenuTool"
        Me.tsmenuTool.Size = New System.Drawing.Size(61, 20)
        Me.tsmenuTool.Text = "ツール(&T)"
        '
        'tsmenuOption
        '
        Me.tsmenuOption.Image = CType(resources.GetObject("tsmenuOption.Image"), System.Drawing.Image)
        Me.tsmenuOption.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuOption.Name = "tsmenuOption"
        Me.tsmenuOption.Size = New System.Drawing.Size(155, 22)
        Me.tsmenuOption.Text = "オプション(&O)"
        '
        'tsmenuVerInfo
        '
        Me.tsmenuVerInfo.Image = CType(resources.GetObject("tsmenuVerInfo.Image"), System.Drawing.Image)
        Me.tsmenuVerInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmenuVerInfo.Name = "tsmenuVerInfo"
        Me.tsmenuVerInfo.Size = New System.Drawing.Size(155, 22)
        Me.tsmenuVerInfo.Text = "バージョン情報(&V)"
        '
        'tsmenuSPZoomIn
        '
        Me.tsmenuSPZoomIn.Name = "tsmenuSPZoomIn"
        Me.tsmenuSPZoomIn.Size = New System.Drawing.Size(155, 22)
        Me.tsmenuSPZoomIn.Text = "SPZoomIn"
        Me.tsmenuSPZoomIn.Visible = False
        '
        'tsmenuSPZoomOut
        '
        Me.tsmenuSPZoomOut.Name = "tsmenuSPZoomOut"
        Me.tsmenuSPZoomOut.Size = New System.Drawing.Size(155, 22)
        Me.tsmenuSPZoomOut.Text = "SPZoomOut"
        Me.tsmenuSPZoomOut.Visible = False
        '
        'tsmenuSPPageUp
        '
        Me.tsmenuSPPageUp.Name = "tsmenuSPPageUp"
        Me.tsmenuSPPageUp.Size = New System.Drawing.Size(155, 22)
        Me.tsmenuSPPageUp.Text = "SPPageUp"
        Me.tsmenuSPPageUp.Visible = False
        '
        'tsmenuSPPageDown
        '
        Me.tsmenuSPPageDown.Name = "tsmenuSPPageDown"
        Me.tsmenuSPPageDown.Size = New System.Drawing.Size(155, 22)
        Me.tsmenuSPPageDown.Text = "SPPageDown"
        Me.tsmenuSPPageDown.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuFile, Me.tsmenuEdit, Me.tsmenuView, Me.tsmenuMessage, Me.tsmenuBrowser, Me.tsmenuTool})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(383, 24)
        Me.MenuStrip1.TabIndex = 48
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip_Tray
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        '
        'ContextMenuStrip_Tray
        '
        Me.ContextMenuStrip_Tray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.trayShow, Me.trayQuit})
        Me.ContextMenuStrip_Tray.Name = "ContextMenuStrip_Tray"
        Me.ContextMenuStrip_Tray.Size = New System.Drawing.Size(137, 48)
        '
        'trayShow
        '
        Me.trayShow.Image = CType(resources.GetObject("trayShow.Image"), System.Drawing.Image)
        Me.trayShow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.trayShow.Name = "trayShow"
        Me.trayShow.Size = New System.Drawing.Size(136, 22)
        Me.trayShow.Text = "表示/非表示"
        '
        'trayQuit
        '
        Me.trayQuit.Image = CType(resources.GetObject("trayQuit.Image"), System.Drawing.Image)
        Me.trayQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.trayQuit.Name = "trayQuit"
        Me.trayQuit.Size = New System.Drawing.Size(136, 22)
        Me.trayQuit.Text = "終了"
        '
        'ImageList_Tray
        '
        Me.ImageList_Tray.ImageStream = CType(resources.GetObject("ImageList_Tray.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Tray.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Tray.Images.SetKeyName(0, "appicon16x16.ico")
        Me.ImageList_Tray.Images.SetKeyName(1, "appupdate16x16.ico")
        '
        'Timer_AutoUpdate
        '
        Me.Timer_AutoUpdate.Interval = 300000
        '
        'ImageList_Engine
        '
        Me.ImageList_Engine.ImageStream = CType(resources.GetObject("ImageList_Engine.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Engine.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Engine.Images.SetKeyName(0, "google.png")
        Me.ImageList_Engine.Images.SetKeyName(1, "yahoo.png")
        Me.ImageList_Engine.Images.SetKeyName(2, "bing.png")
        Me.ImageList_Engine.Images.SetKeyName(3, "amazon.png")
        Me.ImageList_Engine.Images.SetKeyName(4, "rakuten.png")
        '
        'TimerAds
        '
        Me.TimerAds.Interval = 5000
        '
        'TimerThread
        '
        Me.TimerThread.Interval = 1000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 543)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 9, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(790, 22)
        Me.StatusStrip1.TabIndex = 49
        '
        'tslblStatus
        '
        Me.tslblStatus.Name = "tslblStatus"
        Me.tslblStatus.Size = New System.Drawing.Size(0, 17)
        Me.tslblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 565)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip_Tab.ResumeLayout(False)
        Me.ContextMenuStrip_Tree.ResumeLayout(False)
        Me.ContextMenuStrip_Grid.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip_Tray.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
