Imports System.Data.SQLite
Imports System.Globalization
Imports System.Web

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the main window's start-up, the tab-browser pool, the browser toolbar, the feed tree's
    ''' menus and the item grid's selection. The load handler creates the data folders, reads
    ''' settings, prepares the system database and registers ten fixed browsers. Only then does it
    ''' open the first tab and build the tree. The browsers live in arrwb, and the tTabBrowser table
    ''' records which tab each one serves, with TabNo -1 marking a free one. fncNewTab and
    ''' subCloseTab keep that table and the TabControl in step, and the toolbar commands act on the
    ''' browser inside the selected tab. Tree-node ImageIndex values 0 to 2 mark feeds and 3 or more
    ''' mark folders or the root, which decides what the menus allow.
    ''' </summary>
    Delegate Sub subDelegateHtml()
    Delegate Sub subDelegateMht()

#Region "起動"
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        strAppName = My.Application.Info.Title
        strDirBase = My.Application.Info.DirectoryPath
        ' The three working folders sit under the program's own directory.
        strDirData = strDirBase & "\db"
        strDirHtml = strDirBase & "\html"
        strDirMht = strDirBase & "\mht"
        For Each strDir As String In New String() {strDirData, strDirHtml, strDirMht}
            If Not IO.Directory.Exists(strDir) Then IO.Directory.CreateDirectory(strDir)
        Next
        ' Ten matches the ten browsers and XML documents registered below.
        intMaxTab = 10
        intZoom = 100

        Call VarDefault()
        Call VarIniFile()
        Call ReflectIni(0)
        ' Settings must be loaded before this point. Only 1 (maximized) and 2 (minimized) change
        ' the window, and any other value keeps the designer's state.
        Select Case htConfig("Window_Startup")
            Case 1
                WindowState = FormWindowState.Maximized
            Case 2
                WindowState = FormWindowState.Minimized
        End Select

        ' This must run before fncNewTab at the end of this handler, which reads tTabBrowser
        ' through dbConn.
        Call subCreateSysDB()

        ' A browser's position in arrwb is the WebNo stored in tTabBrowser, so wb0 is WebNo 0 and
        ' wb9 is WebNo 9. arrxm is filled in the same order.
        arrwb.AddRange(New WebBrowser() {wb0, wb1, wb2, wb3, wb4, wb5, wb6, wb7, wb8, wb9})
        arrxm.AddRange(New MyXmlDocument() {xm0, xm1, xm2, xm3, xm4, xm5, xm6, xm7, xm8, xm9})
        AddHandler wb0.DocumentCompleted, AddressOf wb0_DocumentCompleted
        AddHandler wb1.DocumentCompleted, AddressOf wb1_DocumentCompleted
        AddHandler wb2.DocumentCompleted, AddressOf wb2_DocumentCompleted
        AddHandler wb3.DocumentCompleted, AddressOf wb3_DocumentCompleted
        AddHandler wb4.DocumentCompleted, AddressOf wb4_DocumentCompleted
        AddHandler wb5.DocumentCompleted, AddressOf wb5_DocumentCompleted
        AddHandler wb6.DocumentCompleted, AddressOf wb6_DocumentCompleted
        AddHandler wb7.DocumentCompleted, AddressOf wb7_DocumentCompleted
        AddHandler wb8.DocumentCompleted, AddressOf wb8_DocumentCompleted
        AddHandler wb9.DocumentCompleted, AddressOf wb9_DocumentCompleted
        AddHandler wb0.Navigated, AddressOf wb0_Navigated
        AddHandler wb1.Navigated, AddressOf wb1_Navigated
        AddHandler wb2.Navigated, AddressOf wb2_Navigated
        AddHandler wb3.Navigated, AddressOf wb3_Navigated
        AddHandler wb4.Navigated, AddressOf wb4_Navigated
        AddHandler wb5.Navigated, AddressOf wb5_Navigated
        AddHandler wb6.Navigated, AddressOf wb6_Navigated
        AddHandler wb7.Navigated, AddressOf wb7_Navigated
        AddHandler wb8.Navigated, AddressOf wb8_Navigated
        AddHandler wb9.Navigated, AddressOf wb9_Navigated
        AddHandler wb0.Navigating, AddressOf wb0_Navigating
        AddHandler wb1.Navigating, AddressOf wb1_Navigating
        AddHandler wb2.Navigating, AddressOf wb2_Navigating
        AddHandler wb3.Navigating, AddressOf wb3_Navigating
        AddHandler wb4.Navigating, AddressOf wb4_Navigating
        AddHandler wb5.Navigating, AddressOf wb5_Navigating
        AddHandler wb6.Navigating, AddressOf wb6_Navigating
        AddHandler wb7.Navigating, AddressOf wb7_Navigating
        AddHandler wb8.Navigating, AddressOf wb8_Navigating
        AddHandler wb9.Navigating, AddressOf wb9_Navigating
        ' Every browser shares one handler for new-window requests, unlike the per-browser
        ' handlers above.
        For Each wbNew As ExWebBrowser In arrwb
            AddHandler wbNew.NewWindow2, AddressOf WebBrowser_NewWindow2
        Next

        strAppKey = fncAppKey()
        strCountry = RegionInfo.CurrentRegion.TwoLetterISORegionName
        strLanguage = CultureInfo.CurrentCulture.TwoLetterISOLanguageName
        ' The maker's ad and search service is not part of this program: its host is this machine.
        strAdsHost = "127.0.0.1"

        TreeView.ContextMenuStrip = ContextMenuStrip_Tree
        TabControl.ContextMenuStrip = ContextMenuStrip_Tab

        ' The first tab opens empty, and arrwb must already be filled, since fncNewTab indexes it
        ' by WebNo.
        Call fncNewTab("")
        intActiveFlag = 0
        ' The tree is built with intActiveFlag at 0, and the flag is set to 1 before AfterSelect
        ' is called by hand, so the view then shows the node selected at start-up.
        Call subTreeView("", "")
        intActiveFlag = 1
        Call TreeView_AfterSelect(Nothing, Nothing)
    End Sub

    ' タスクトレイのアイコン（0:通常 1:更新中）
    Public Sub subNotifyIcon(ByVal intIcon As Integer)
        ' NotifyIcon needs an Icon, so the chosen tray bitmap is turned into an icon handle first.
        NotifyIcon1.Icon = Icon.FromHandle(CType(ImageList_Tray.Images(intIcon), Bitmap).GetHicon())
    End Sub
#End Region

#Region "ブラウザタブ"
    ''' <summary>
    ''' Opens a tab holding the first free browser and returns that browser's number, or -1 when
    ''' all are in use. tTabBrowser records the tab number the browser now serves.
    ''' </summary>
    Public Function fncNewTab(ByVal strUrl As String) As Integer
        Dim intWebNo, intTabNo As Integer
        Using dbCmdTab As SQLiteCommand = dbConn.CreateCommand()
            ' MIN picks the lowest free browser. For example, with WebNo 0 and 1 in use, it
            ' returns 2. With no free row, MIN gives NULL and no tab is made.
            dbCmdTab.CommandText = "SELECT MIN(WebNo) FROM tTabBrowser WHERE TabNo=-1;"
            Dim objWebNo As Object = dbCmdTab.ExecuteScalar()
            If IsDBNull(objWebNo) Then Return -1
            intWebNo = CInt(objWebNo)
            dbCmdTab.CommandText = "SELECT MAX(TabNo) FROM tTabBrowser;"
            ' The new tab number is one above the highest in the table. With tabs 0 and 3 open it
            ' is 4, and with only free rows (all -1) it is 0. MAX cannot be NULL here, because a
            ' free row was just found.
            intTabNo = CInt(dbCmdTab.ExecuteScalar()) + 1
            dbCmdTab.CommandText = "UPDATE tTabBrowser SET TabNo=@TabNo, ModDate=@ModDate WHERE WebNo=@WebNo;"
            dbCmdTab.Parameters.AddWithValue("@TabNo", intTabNo)
            ' The date is stored as text in the current culture's format.
            dbCmdTab.Parameters.AddWithValue("@ModDate", DateTime.Now.ToString)
            dbCmdTab.Parameters.AddWithValue("@WebNo", intWebNo)
            dbCmdTab.ExecuteNonQuery()
        End Using

        Dim tpNew As New TabPage("新しいタブ")
        ' The page name carries the tab number recorded in tTabBrowser.
        tpNew.Name = "TabPage" & intTabNo.ToString
        arrwb(intWebNo).Dock = DockStyle.Fill
        tpNew.Controls.Add(arrwb(intWebNo))
        TabControl.TabPages.Add(tpNew)
        TabControl.SelectedTab = tpNew
        ' An empty URL leaves the browser showing whatever it last held.
        If strUrl <> "" Then arrwb(intWebNo).Navigate(strUrl)
        ' The caller gets the browser number, not the tab number.
        Return intWebNo
    End Function

    ' タブを閉じてブラウザを空きに戻す
    Private Sub subCloseTab(ByVal tpClose As TabPage)
        ' A tab page holds its browser as its first control.
        Dim wbClose As WebBrowser = CType(tpClose.Controls(0), WebBrowser)
        ' The pooled browser is taken off the page before the page is disposed, because disposing
        ' a WinForms container also disposes its child controls.
        tpClose.Controls.Remove(wbClose)
        Using dbCmdTab As SQLiteCommand = dbConn.CreateCommand()
            dbCmdTab.CommandText = "UPDATE tTabBrowser SET TabNo=-1, ModDate=@ModDate WHERE WebNo=@WebNo;"
            dbCmdTab.Parameters.AddWithValue("@ModDate", DateTime.Now.ToString)
            ' The browser's index in arrwb is its WebNo. Setting TabNo back to -1 lets fncNewTab
            ' hand it out again.
            dbCmdTab.Parameters.AddWithValue("@WebNo", arrwb.IndexOf(wbClose))
            dbCmdTab.ExecuteNonQuery()
        End Using
        TabControl.TabPages.Remove(tpClose)
        tpClose.Dispose()
    End Sub

    Private Sub tabNewTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabNewTab.Click
        Call fncNewTab("")
    End Sub

    Private Sub tabCopyTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCopyTab.Click
        ' The new tab opens at whatever the address box holds, which is normally the current tab's
        ' address.
        Call fncNewTab(txtWebUrl.Text)
    End Sub

    Private Sub tabCloseThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCloseThis.Click
        ' The last tab stays, since the browser commands act on the selected tab.
        If TabControl.TabCount > 1 Then Call subCloseTab(TabControl.SelectedTab)
    End Sub

    Private Sub tabCloseOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCloseOther.Click
        ' ToList takes a snapshot, because subCloseTab removes pages from the collection while the
        ' loop runs.
        For Each tpOther As TabPage In TabControl.TabPages.Cast(Of TabPage).ToList
            If tpOther IsNot TabControl.SelectedTab Then Call subCloseTab(tpOther)
        Next
    End Sub
#End Region

#Region "ブラウザ ツールバー"
    Private Sub tsbtnWebHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWebHome.Click
        ' ホーム：選択中のフィードのサイト
        If TreeView.SelectedNode.ImageIndex >= 3 Then Exit Sub
        ' Folder and root nodes (ImageIndex 3 and up) are left out above. The feed's file is built
        ' as the data folder, its parent folder path, then the node name plus ".db". Trim drops
        ' the stray backslash when the feed has no parent folder, giving strDirData\Name.db.
        Dim strDbPath As String = (strDirData & "\" & fncGetParentFolder(TreeView.SelectedNode)).Trim("\") & "\" & fncNodeHead(TreeView.SelectedNode.Text) & ".db"
        Using dbConnSite As New SQLiteConnection("Version=3;Data Source=" & strDbPath & ";New=True;Compress=True;UTF8Encoding=True;")
            dbConnSite.Open()
            Using dbCmdSite As SQLiteCommand = dbConnSite.CreateCommand()
                dbCmdSite.CommandText = "SELECT SiteUrl FROM tSite WHERE SiteNo=1;"
                ' The site address comes from the tSite row with SiteNo 1 and goes into the
                ' address box.
                txtWebUrl.Text = dbCmdSite.ExecuteScalar().ToString
            End Using
        End Using
        ' Navigation then goes through the same path as the Move button.
        Call tsbtnWebMove_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnWebGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWebGoBack.Click
        ' The selected tab holds only its browser, so this loop, like those below, acts on that
        ' one browser.
        For Each wbSel As WebBrowser In TabControl.SelectedTab.Controls
            wbSel.GoBack()
        Next
    End Sub

    Private Sub tsbtnWebGoFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWebGoFwd.Click
        For Each wbSel As WebBrowser In TabControl.SelectedTab.Controls
            wbSel.GoForward()
        Next
    End Sub

    Private Sub tsbtnWebStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWebStop.Click
        For Each wbSel As WebBrowser In TabControl.SelectedTab.Controls
            wbSel.Stop()
        Next
    End Sub

    Private Sub tsbtnWebReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWebReload.Click
        For Each wbSel As WebBrowser In TabControl.SelectedTab.Controls
            wbSel.Refresh()
        Next
    End Sub

    Private Sub tsbtnWebMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWebMove.Click
        For Each wbSel As WebBrowser In TabControl.SelectedTab.Controls
            wbSel.Navigate(txtWebUrl.Text)
        Next
    End Sub

    Private Sub txtWebUrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWebUrl.KeyPress
        ' 13 is the Enter key, which goes to the address as the Move button does.
        If Asc(e.KeyChar) = 13 Then
            ' Marking the key handled stops the TextBox from processing the Enter itself.
            e.Handled = True
            Call tsbtnWebMove_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtWebUrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebUrl.Click
        ' The first click after entering the box selects the whole address.
        If intWebUrlClickFlag = 0 Then
            txtWebUrl.SelectAll()
            intWebUrlClickFlag = 1
        End If
    End Sub

    Private Sub txtWebUrl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebUrl.Leave
        intWebUrlClickFlag = 0
    End Sub

    Private Sub tsbtnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoomIn.Click
        ' These toolbar buttons only forward to the matching menu handlers, so both stay in step.
        Call tsmenuWebZoomIn_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoomOut.Click
        Call tsmenuWebZoomOut_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnZoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoom100.Click
        Call tsmenuWebZoom100_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnSaveHtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSaveHtml.Click
        Call tsmenuSaveHtml_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnSaveMht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSaveMht.Click
        Call tsmenuSaveMht_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmenuOpenExtBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuOpenExtBrowser.Click
        ' 外部ブラウザ（1:ユーザー指定 0:既定のブラウザ）で開く
        If txtWebUrl.Text = "" Then Exit Sub
        If htConfig("ExtBrowser") = 1 Then
            ' With a user-set browser, the address is passed as its command-line argument.
            ' Otherwise the address is started directly and opens in the system's default handler.
            Process.Start(htConfig("ExtBrowser_Path"), txtWebUrl.Text)
        Else
            Process.Start(txtWebUrl.Text)
        End If
    End Sub

    Private Sub tsbtnOpenExtBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOpenExtBrowser.Click
        Call tsmenuOpenExtBrowser_Click(Nothing, Nothing)
    End Sub

    ' フル表示：ブラウザだけを表示し、もう一度で元に戻す
    Private Sub tsmenuMaximum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuMaximum.Click
        ' The collapsed state of SplitContainer2's first panel serves as the toggle's state.
        If SplitContainer2.Panel1Collapsed Then
            Call subPreviewNormal()
        Else
            SplitContainer1.Panel1Collapsed = True
            SplitContainer2.Panel1Collapsed = True
        End If
    End Sub

    Sub subPreviewNormal()
        SplitContainer1.Panel1Collapsed = False
        SplitContainer2.Panel1Collapsed = False
    End Sub
#End Region

#Region "ツリー メニュー"
    Private Sub treeShinki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeShinki.Click
        Dim fmShinki As New FormShinki
        fmShinki.ShowDialog()
    End Sub

    Private Sub treeFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeFolder.Click
        ' Removing " (" keeps a folder name from containing the separator that the tree puts
        ' before an unread count, as in "Name (3)".
        Dim strName As String = fncFL(InputBox("フォルダ名を入力してください。", "新規フォルダ作成"), "_").Replace(" (", "(")
        If strName = "" Then Exit Sub
        ' A file and a folder of the same name in the data folder both block creation.
        If IO.File.Exists(strDirData & "\" & strName) Or IO.Directory.Exists(strDirData & "\" & strName) Then
            MessageBox.Show("既に同じ名前ファイルまたはフォルダが存在します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        IO.Directory.CreateDirectory(strDirData & "\" & strName)
        Call subTreeView("", strName)
    End Sub

    Public Sub treeUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeUpdate.Click
        Call subUpdate()
    End Sub

    Private Sub treeAllUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeAllUpdate.Click
        Call subAllUpdate()
    End Sub

    Private Sub tsmenuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuUpdate.Click
        Call treeUpdate_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmenuUpdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuUpdAll.Click
        Call treeAllUpdate_Click(Nothing, Nothing)
    End Sub

    Private Sub treeExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeExpand.Click
        TreeView.ExpandAll()
    End Sub

    Private Sub treeFold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeFold.Click
        ' Only the nodes directly under the root collapse, so the root itself stays open.
        For Each nodFolder As TreeNode In TreeView.Nodes(0).Nodes
            nodFolder.Collapse()
        Next
    End Sub

    Private Sub tsbtnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExpand.Click
        Call treeExpand_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnFold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFold.Click
        Call treeFold_Click(Nothing, Nothing)
    End Sub

    Private Sub treeValid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeValid.Click
        Call subSetValid(1)
    End Sub

    Private Sub treeInvalid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeInvalid.Click
        Call subSetValid(0)
    End Sub

    ' フィードの有効/無効：アイコンの番号はフラグと同じ
    Private Sub subSetValid(ByVal intValidFlag As Integer)
        ' Only feed nodes can be enabled or disabled. The feed's folder is built as in
        ' tsbtnWebHome_Click.
        If TreeView.SelectedNode.ImageIndex >= 3 Then Exit Sub
        Dim strFolder As String = (strDirData & "\" & fncGetParentFolder(TreeView.SelectedNode)).Trim("\")
        Call fncSetRssValid(intValidFlag, fncNodeHead(TreeView.SelectedNode.Text) & ".db", strFolder)
        ' Since the icon number equals the flag, 1 shows as enabled and 0 as disabled. This
        ' matches the menu rule that offers enabling only at ImageIndex 0.
        TreeView.SelectedNode.SelectedImageIndex = intValidFlag
        TreeView.SelectedNode.ImageIndex = intValidFlag
    End Sub

    Private Sub treeFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeFind.Click
        Call tsmenuFind_Click(Nothing, Nothing)
    End Sub

    Private Sub treeExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeExtract.Click
        Call tsmenuExtract_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' As the File menu does: folders and the root lose the feed-only items, folder creation is
    ''' off inside a folder, and a feed offers enable or disable by its current state.
    ''' </summary>
    Private Sub ContextMenuStrip_Tree_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Tree.Opening
        Dim nodSel As TreeNode = TreeView.SelectedNode
        Dim blnFeed As Boolean = nodSel.ImageIndex <= 2
        ' New Folder is off for a folder under the root and for a feed inside a folder. Both sit
        ' inside a folder, so folders nest only one level deep. The root and top-level feeds allow
        ' it.
        treeFolder.Enabled = Not ((nodSel.ImageIndex >= 3 And nodSel.Level = 1) Or (blnFeed And nodSel.Level = 2))
        treeValid.Enabled = blnFeed And nodSel.ImageIndex = 0
        treeInvalid.Enabled = blnFeed And nodSel.ImageIndex <> 0
        ' The root (level 0) cannot be marked read, deleted or renamed.
        treeAllKidoku.Enabled = nodSel.Level > 0
        treeDel.Enabled = nodSel.Level > 0
        treeRename.Enabled = nodSel.Level > 0
        TreeOptimize.Enabled = blnFeed
        treeProperty.Enabled = blnFeed
    End Sub
#End Region

#Region "記事一覧"
    ''' <summary>
    ''' Choosing an item shows it and counts it read: the ReadFlag cell becomes 0 and the item
    ''' waits in htKidoku until subFlushKidoku writes it. A disabled grid is being refilled or
    ''' moved by code, which reads nothing.
    ''' </summary>
    Private Sub DataGridView_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView.CurrentCellChanged
        If Not DataGridView.Enabled OrElse DataGridView.CurrentRow Is Nothing Then Exit Sub
        Dim dgrRow As DataGridViewRow = DataGridView.CurrentRow
        ' A value of 1 in column 6 marks the item unread, and it is cleared here once.
        If dgrRow.Cells(6).Value = 1 Then
            dgrRow.Cells(6).Value = 0
            ' The key is the folder in column 16 and the feed file in column 17. Trim removes the
            ' backslash when the folder is empty, so "" and "a.db" give "a.db".
            Dim strKey As String = (dgrRow.Cells(16).Value & "\" & dgrRow.Cells(17).Value).Trim("\")
            ' Each item adds its column-5 value and a comma to that feed's list, for example "12,"
            ' and then "12,15,".
            htKidoku(strKey) = htKidoku(strKey) & dgrRow.Cells(5).Value & ","
            ' The tree's unread counts of the item's feed and of the node above it drop at once.
            Dim nodFeed As TreeNode = TreeView.SelectedNode
            ' When a folder is selected, the matching feed is the child whose name plus ".db"
            ' equals the row's file.
            If nodFeed.ImageIndex >= 3 Then nodFeed = nodFeed.Nodes.Cast(Of TreeNode).First(Function(n) fncNodeHead(n.Text) & ".db" = dgrRow.Cells(17).Value)
            ' Both the feed and the node above it lose one, so a top-level feed also lowers the
            ' root's count. For example, "News (3)" becomes "News (2)", and a count of 1 becomes
            ' plain "News".
            For Each nodCount As TreeNode In New TreeNode() {nodFeed, nodFeed.Parent}
                Dim intCount As Integer = fncNodeMidoku(nodCount.Text) - 1
                nodCount.Text = fncNodeHead(nodCount.Text) & If(intCount > 0, " (" & intCount & ")", "")
            Next
        End If
        ' When Select_Open is 1, the item opens as the Open menu does. Otherwise a small page of
        ' the title (column 2) and the text in column 11 is written.
        If htConfig("Select_Open") = 1 Then
            Call tsmenuOpenItem_Click(Nothing, Nothing)
        Else
            For Each wbSel As WebBrowser In TabControl.SelectedTab.Controls
                ' HtmlEncode makes any markup in the item show as text rather than run in the
                ' browser.
                wbSel.DocumentText = "<html><body><h3>" & HttpUtility.HtmlEncode(dgrRow.Cells(2).Value) & "</h3>" & HttpUtility.HtmlEncode(dgrRow.Cells(11).Value) & "</body></html>"
            Next
        End If
        ' The chosen row is scrolled to the top of the grid.
        If htConfig("Auto_Scroll") = 1 Then DataGridView.FirstDisplayedScrollingRowIndex = dgrRow.Index
    End Sub

    Private Sub DataGridView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu opens at the clicked point within the grid.
            ContextMenuStrip_Grid.Show(DataGridView, e.Location)
        End If
    End Sub

    Private Sub ContextMenuStrip_Grid_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Grid.Opening
        ' Every item acts on a row.
        For Each tsItem As ToolStripItem In ContextMenuStrip_Grid.Items
            tsItem.Enabled = DataGridView.RowCount > 0
        Next
    End Sub
#End Region

End Class
