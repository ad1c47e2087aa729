Option Explicit On

Imports System.Data.SQLite
Imports System.Web
Imports Mht

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    '  更新履歴ツリー作成
    '----------------------------------------------------------------------
    Public Sub subTreeView( _
        ByVal strFolderName As String, _
        ByVal strSiteName As String _
        )
        ' Rebuilds the whole tree from the data folder and then selects the node named by
        ' strFolderName and strSiteName. Each subfolder becomes a folder node with image 3, and
        ' each non-empty file becomes a feed node. Folder nodes are filled in a second pass and
        ' then expanded unless listed in the Closed_Folder setting. Any exception is handed to
        ' subErrorMessage, so the tree can be left partly built.
        Try
            ' Top-level feeds have the root node "購読" as their parent, so an empty folder name
            ' makes the final loop look for the site among the root's direct children.
            If strFolderName = "" Then
                strFolderName = "購読"
            End If
            ' Font size and item height come from htConfig as strings or objects and are converted
            ' here, so a missing key fails the whole rebuild through the Catch.
            TreeView.Font = New Font(TreeView.Font.FontFamily, CSng(htConfig("Tree_Font_Size")))
            TreeView.ItemHeight = CInt(htConfig("Tree_Item_Height"))
            ' The tree is cleared first, so every call starts from nothing and the root is always
            ' Nodes(0).
            TreeView.Nodes.Clear()
            TreeView.Nodes.Add(New TreeNode("購読", 3, 3))

            Dim strDirectories As String() = IO.Directory.GetDirectories(strDirData)
            For Each strDir As String In strDirectories
                Dim strDirName As String = IO.Path.GetFileName(strDir)
                Dim strNodeKey As String = strDirName
                Dim strNodeName As String = strNodeKey
                Dim Font1 As Font = New Font(SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Bold)
                ' Folder nodes are keyed by the bare directory name, which is how the next line
                ' finds the node again to set its bold font.
                TreeView.Nodes(0).Nodes.Add(strDirName, strNodeName, 3, 3)
                TreeView.Nodes(0).Nodes(strDirName).NodeFont = Font1
            Next

            Dim strFiles As String() = IO.Directory.GetFiles(strDirData)
            For Each strFile As String In strFiles
                Dim fiFile As IO.FileInfo = New IO.FileInfo(strFile)
                ' Zero-length files are skipped and get no node at all.
                If fiFile.Length > 0 Then
                    ' The image index comes from fncRssValid. The passes below treat an index of 3
                    ' or more as a folder, so feed nodes are only handled as feeds while their
                    ' index stays below 3.
                    Dim intImageIndex As Integer = CInt(fncRssValid(IO.Path.GetFileName(strFile), strDirData))
                    Dim intItemCount As Integer = CInt(fncItemCount(1, 0, IO.Path.GetFileName(strFile), strDirData))
                    Dim strFileName As String = IO.Path.GetFileName(strFile)
                    Dim strNodeName As String
                    ' The label is the file name with every ".db" removed, plus the count from
                    ' fncItemCount when it is above zero. For example, "news.db" with 5 items
                    ' becomes "news (5)", and with 0 items becomes "news".
                    If intItemCount > 0 Then
                        strNodeName = strFileName.Replace(".db", "") & " (" & intItemCount & ")"
                    Else
                        strNodeName = strFileName.Replace(".db", "")
                    End If
                    Dim Font1 As Font = New Font(SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Bold)
                    ' Feed nodes are keyed by the full file name including ".db", unlike their
                    ' labels.
                    TreeView.Nodes(0).Nodes.Add(strFileName, strNodeName, intImageIndex, intImageIndex)
                    TreeView.Nodes(0).Nodes(strFileName).NodeFont = Font1
                End If
            Next

            ' Second pass over the root's children, filling only the folder nodes (ImageIndex >=
            ' 3) with the feeds found in their directories.
            For i As Integer = 0 To TreeView.Nodes(0).Nodes.Count - 1
                If TreeView.Nodes(0).Nodes(i).ImageIndex >= 3 Then
                    Dim intItemCount As Integer = 0
                    ' The path is built from the node text, which still holds the bare directory
                    ' name at this point because the count is only appended after this folder's
                    ' files are read.
                    Dim strFiles2 As String() = IO.Directory.GetFiles(strDirData & "\" & TreeView.Nodes(0).Nodes(i).Text)
                    For Each strFile As String In strFiles2
                        Dim fiFile As IO.FileInfo = New IO.FileInfo(strFile)
                        If fiFile.Length > 0 Then
                            Dim intImageIndex As Integer = CInt(fncRssValid(IO.Path.GetFileName(strFile), IO.Path.GetDirectoryName(strFile)))
                            Dim intItemCount2 As Integer = CInt(fncItemCount(1, 0, IO.Path.GetFileName(strFile), IO.Path.GetDirectoryName(strFile)))
                            ' The folder's own total is the sum of its feeds' counts. Feeds of 3
                            ' and 4 items give the folder the label "name (7)".
                            intItemCount += intItemCount2
                            Dim strFileName As String = IO.Path.GetFileName(strFile)
                            Dim strNodeName As String
                            If intItemCount2 > 0 Then
                                strNodeName = strFileName.Replace(".db", "") & " (" & intItemCount2 & ")"
                            Else
                                strNodeName = strFileName.Replace(".db", "")
                            End If
                            Dim Font1 As Font = New Font(SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Bold)
                            TreeView.Nodes(0).Nodes(i).Nodes.Add(strFileName, strNodeName, intImageIndex, intImageIndex)
                            TreeView.Nodes(0).Nodes(i).Nodes(strFileName).NodeFont = Font1
                        End If
                    Next
                    ' The count is appended only when non-zero, so an empty folder keeps a plain
                    ' label.
                    If intItemCount > 0 Then _
                        TreeView.Nodes(0).Nodes(i).Text &= " (" & intItemCount & ")"
                End If
            Next

            ' The root is selected first, so it stays selected when no node matches the requested
            ' folder and site.
            TreeView.SelectedNode = TreeView.Nodes(0)
            TreeView.Nodes(0).Expand()

            ' Closed_Folder holds folder names separated by "/". Every folder not named there is
            ' expanded.
            Dim strFolders As String() = htConfig("Closed_Folder").ToString.Split(CChar("/"))
            For i As Integer = 0 To TreeView.Nodes(0).Nodes.Count - 1
                If TreeView.Nodes(0).Nodes(i).ImageIndex >= 3 Then
                    Dim intFlag As Integer = 0
                    For j As Integer = 0 To strFolders.Length - 1
                        ' The label may end in a count by now, so it is passed through fncNodeHead
                        ' before it is compared with the saved names, the same way the selection
                        ' loop below compares names.
                        If fncNodeHead(TreeView.Nodes(0).Nodes(i).Text) = strFolders(j) Then
                            intFlag = 1
                        End If
                    Next
                    If intFlag = 0 Then _
                        TreeView.Nodes(0).Nodes(i).Expand()
                End If
            Next
            TreeView.Nodes(0).EnsureVisible()

            ' コントロール内のすべてのノードを順にチェック
            For Each nodeTemp As TreeNode In GetAllNodes(TreeView.Nodes)
                ' The root (Level 0) is skipped because it has no parent to compare. When several
                ' nodes match, the last one visited stays selected, since the loop does not stop
                ' at a match.
                If nodeTemp.Level > 0 Then
                    ' テキストが指定した文字列と等しいか
                    If strFolderName = fncNodeHead(nodeTemp.Parent.Text) And _
                        strSiteName = fncNodeHead(nodeTemp.Text) Then
                        ' ノードを選択
                        TreeView.SelectedNode = nodeTemp
                    End If
                    ' Bold was given to every node when it was created. Here nodes whose label has
                    ' no " (" count go back to regular, so bold is left only on feeds and folders
                    ' that show a count.
                    If Not nodeTemp.Text.Contains(" (") Then _
                        nodeTemp.NodeFont = New Font(SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Regular)
                End If
            Next

        Catch ex As Exception
            subErrorMessage("FormMain/subTreeView", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every node under Nodes in depth-first order, each parent before its children. A root
    ''' holding folder A (with feeds a1, a2) and feed B gives root, A, a1, a2, B. An empty
    ''' collection gives an empty list.
    ''' </summary>
    Function GetAllNodes(ByVal Nodes As TreeNodeCollection) As ArrayList
        ' ArrayListを用意
        Dim Result As New ArrayList
        ' 見つかったノードを追加する
        For Each Node As TreeNode In Nodes
            ' The recursion adds a node's children right after the node, which keeps the
            ' parent-before-child order that FormFind relies on when it puts the start node first.
            Result.Add(Node)
            ' 子のすべてのノードも同様に処理
            If Node.GetNodeCount(False) > 0 Then _
                Result.AddRange(GetAllNodes(Node.Nodes))
        Next
        ' ArrayListを返す
        Return Result
    End Function

    '----------------------------------------------------------------------
    '  WebBrowserナビゲーション[ページ表示]
    '----------------------------------------------------------------------
    Private Sub subNavigated(ByVal intIndex As Integer)
        ' While a page loads, Stop is enabled and Move is disabled. subDocumentCompleted reverses
        ' both once every browser on the tab has finished.
        tsbtnWebStop.Enabled = True
        tsbtnWebMove.Enabled = False

        tslblStatus.Text = "待機中: " & arrwb(intIndex).Url.AbsoluteUri.ToString
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserナビゲーション[ドキュメント表示完了]
    '----------------------------------------------------------------------
    Private Sub subDocumentCompleted(ByVal intWebNo As Integer)
        ' Every control on the selected tab is taken as a WebBrowser, so a control of another type
        ' there would throw at the cast. The work below runs only after all browsers on the tab
        ' report Complete, so a tab with several browsers is finished once, by the last one to
        ' complete.
        For Each wb0 As WebBrowser In TabControl.SelectedTab.Controls
            subDoEvents()
            If wb0.ReadyState <> WebBrowserReadyState.Complete Then
                Exit Sub ' すべてのWB完了でない場合は抜ける
            End If
        Next

        ' Looks up which tab owns browser intWebNo. If there are several rows, the last one read
        ' wins; if there are none, intTabNo stays 0.
        dbCmd.CommandText = "SELECT TabNo FROM tTabBrowser WHERE WebNo=" & intWebNo & ";"
        dbRdr = dbCmd.ExecuteReader
        Dim intTabNo As Integer
        Try
            While dbRdr.Read
                intTabNo = dbRdr.GetInt32(0)
            End While
        Finally
            ' The reader is a shared field, so it is closed in Finally so that dbCmd can run its
            ' next query even if reading fails.
            dbRdr.Close()
        End Try

        ' Every tab whose control name contains "TabPage" followed by the number takes this
        ' browser's document title as its label.
        For j As Integer = 0 To TabControl.TabCount - 1
            If TabControl.Controls(j).Name.Contains("TabPage" & intTabNo.ToString) Then
                If arrwb(intWebNo).DocumentTitle = "" Then
                    Continue For ' フレームタブにはタイトル設定なし
                End If
                ' Titles are cut to their first 20 characters. A 25-character title shows only
                ' characters 0 to 19.
                If arrwb(intWebNo).DocumentTitle.Length > 20 Then
                    TabControl.TabPages(j).Text = arrwb(intWebNo).DocumentTitle.Substring(0, 20)  ' タブ幅だけ文字表示
                Else
                    TabControl.TabPages(j).Text = arrwb(intWebNo).DocumentTitle
                End If
            End If
        Next
        ' The current zoom is reapplied to each browser of the tab after every load, because a new
        ' document starts without the body style set by the zoom menus.
        For Each wb0 As WebBrowser In TabControl.SelectedTab.Controls
            wb0.Document.Body.Style = "zoom: " & intZoom.ToString & "%"
        Next

        txtWebUrl.Text = arrwb(intWebNo).Url.AbsoluteUri.ToString
        tsbtnWebStop.Enabled = False
        tsbtnWebMove.Enabled = True

        ' Back and Forward follow the history of the browser that just completed, not of the other
        ' browsers on the tab.
        If arrwb(intWebNo).CanGoBack Then
            tsbtnWebGoBack.Enabled = True
        Else
            tsbtnWebGoBack.Enabled = False
        End If

        If arrwb(intWebNo).CanGoForward Then
            tsbtnWebGoFwd.Enabled = True
        Else
            tsbtnWebGoFwd.Enabled = False
        End If

        ' ステータスバー
        Dim intSelectRow As Integer = 0
        ' With more than one grid row selected, the status bar shows the number of rows instead of
        ' the browser's status text. Three selected rows show "3件選択".
        If DataGridView.RowCount > 0 Then
            For Each cell As DataGridViewRow In DataGridView.SelectedRows
                intSelectRow += 1
            Next
        End If
        If intSelectRow > 1 Then
            tslblStatus.Text = intSelectRow.ToString & "件選択"
        Else
            tslblStatus.Text = arrwb(intWebNo).StatusText
        End If

    End Sub

    '----------------------------------------------------------------------
    '  RSSダウンロード
    '----------------------------------------------------------------------
    Private Sub subXmlDocumentCompleted(ByVal intXmlNo As Integer, ByVal strXml As String)
        ' Handles one downloaded feed. The entry for slot intXmlNo in intUpdXml names which feed
        ' in strUpdFile and strUpdFolder the XML belongs to.
        Dim strNow As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
        ' Lets pending window messages run before the feed is stored.
        Application.DoEvents()
        Dim intUpdIndex As Integer = intUpdXml(intXmlNo)
        If intConsoleFlag = 1 Then _
              Console.WriteLine(strNow & "  すべて更新  受信完了  スレッド番号:" & intXmlNo.ToString & " / ポインタ番号:" & intUpdIndex.ToString)
        ' Only a positive index is processed. Zero or a negative value means there is nothing
        ' pending for this slot, so a repeated completion for the same slot does nothing.
        If intUpdIndex > 0 Then
            Dim strUpdFileName As String = strUpdFile(intUpdIndex) & ".db"
            Dim strUpdFolderName As String
            ' An empty folder name means the feed file lies directly in strDirData, as top-level
            ' feeds do in subTreeView.
            If strUpdFolder(intUpdIndex) = "" Then
                strUpdFolderName = strDirData
            Else
                strUpdFolderName = strDirData & "\" & strUpdFolder(intUpdIndex)
            End If
            ' Site information is stored before the items, both from the same XML and into the
            ' same .db file.
            subSetSiteInfo("", strXml, strUpdFileName, strUpdFolderName)
            subSetRSSFeed(strXml, strUpdFileName, strUpdFolderName)
            ' The index is kept but negated to mark the slot as done. Slot 2 holding 7 becomes -7,
            ' which the check above then skips.
            intUpdXml(intXmlNo) = -1 * intUpdIndex
        End If
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserナビゲーション[ドキュメント表示完了]
    '----------------------------------------------------------------------
    Private Sub wb0_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        ' Each of these handlers passes a fixed number, so browser wbN must be the one stored at
        ' arrwb(N) for titles and buttons to follow the right browser.
        subDocumentCompleted(0)
    End Sub

    Private Sub wb1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(1)
    End Sub

    Private Sub wb2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(2)
    End Sub

    Private Sub wb3_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(3)
    End Sub

    Private Sub wb4_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(4)
    End Sub

    Private Sub wb5_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(5)
    End Sub

    Private Sub wb6_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(6)
    End Sub

    Private Sub wb7_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(7)
    End Sub

    Private Sub wb8_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(8)
    End Sub

    Private Sub wb9_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        subDocumentCompleted(9)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserナビゲーション[ページ表示]
    '----------------------------------------------------------------------
    Private Sub wb0_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        ' Same fixed mapping as the DocumentCompleted handlers: the number must match the
        ' browser's position in arrwb.
        subNavigated(0)
    End Sub

    Private Sub wb1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(1)
    End Sub

    Private Sub wb2_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(2)
    End Sub

    Private Sub wb3_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(3)
    End Sub

    Private Sub wb4_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(4)
    End Sub

    Private Sub wb5_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(5)
    End Sub

    Private Sub wb6_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(6)
    End Sub

    Private Sub wb7_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(7)
    End Sub

    Private Sub wb8_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(8)
    End Sub

    Private Sub wb9_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        subNavigated(9)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserナビゲーション[ページ取得開始]
    '----------------------------------------------------------------------
    Private Sub wb0_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb2_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb3_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb4_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb5_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb6_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb7_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb8_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    Private Sub wb9_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページHOME]
    '----------------------------------------------------------------------
    Private Sub tsmenuWebHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebHome.Click
        ' The menu items call the toolbar handlers with Nothing for sender and e, so those
        ' handlers must not use their arguments.
        tsbtnWebHome_Click(Nothing, Nothing)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページ戻る]
    '----------------------------------------------------------------------
    Public Sub tsmenuWebGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebGoBack.Click
        tsbtnWebGoBack_Click(Nothing, Nothing)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページ進む]
    '----------------------------------------------------------------------
    Public Sub tsmenuWebGoFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebGoFwd.Click
        tsbtnWebGoFwd_Click(Nothing, Nothing)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページ停止]
    '----------------------------------------------------------------------
    Private Sub tsmenuWebStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebStop.Click
        tsbtnWebStop_Click(Nothing, Nothing)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページ更新]
    '----------------------------------------------------------------------
    Private Sub tsmenuWebReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebReload.Click
        tsbtnWebReload_Click(Nothing, Nothing)
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページ拡大]
    '----------------------------------------------------------------------
    Public Sub tsmenuWebZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebZoomIn.Click
        ' Zoom grows in steps of 10 percent with no upper limit: 100 becomes 110, then 120. Only
        ' the selected tab is restyled now; other tabs pick up the value on their next load
        ' through subDocumentCompleted.
        intZoom += 10
        For Each wb0 As WebBrowser In TabControl.SelectedTab.Controls
            wb0.Document.Body.Style = "zoom: " & intZoom.ToString & "%"
        Next
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[ページ縮小]
    '----------------------------------------------------------------------
    Public Sub tsmenuWebZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebZoomOut.Click
        ' Zoom shrinks in steps of 10 and never goes below 10: 20 becomes 10, and 10 stays 10.
        If intZoom > 10 Then intZoom -= 10
        For Each wb0 As WebBrowser In TabControl.SelectedTab.Controls
            wb0.Document.Body.Style = "zoom: " & intZoom.ToString & "%"
        Next
    End Sub

    '----------------------------------------------------------------------
    '  WebBrowserメニュー[100%表示]
    '----------------------------------------------------------------------
    Public Sub tsmenuWebZoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuWebZoom100.Click
        ' Resets the shared zoom value, which later loads on any tab will also use.
        intZoom = 100
        For Each wb0 As WebBrowser In TabControl.SelectedTab.Controls
            wb0.Document.Body.Style = "zoom: " & intZoom.ToString & "%"
        Next
    End Sub

    '----------------------------------------------------------------------
    '  ダウンロードメニュー[HTML保存]
    '----------------------------------------------------------------------
    Private Sub tsmenuSaveHtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuSaveHtml.Click
        Dim strDate As String
        Dim strMhtFile As String
        Dim strWebPage As String
        ' Each selected row queues one page: its address from cell 10 and a file name built by
        ' fncConvertFileName from the Mht_File setting and the row index.
        If DataGridView.RowCount > 0 Then
            For Each cell As DataGridViewRow In DataGridView.SelectedRows
                strDate = DataGridView.Rows(cell.Index).Cells(3).Value.ToString.Replace("/", "-").Split(CChar(" "))(0)
                strMhtFile = strDirHtml & "\" & fncConvertFileName(CStr(htConfig("Mht_File")), -1, cell.Index) & ".html"
                strWebPage = CStr(DataGridView.Rows(cell.Index).Cells(10).Value)
                ' The table is keyed by page address, so selecting the same address twice keeps
                ' only the last file name. Queuing an address already marked "/done" makes it
                ' pending again.
                htSaveHtml(strWebPage) = strMhtFile
                ' This handler only queues the page and turns on TimerThread. The page itself is
                ' saved by subBackgroundHtml.
                TimerThread.Enabled = True
            Next
        End If
    End Sub

    Public Sub subBackgroundHtml()
        Dim strAddress As String = ""
        Dim strMhtFile As String = ""
        ' Each entry is either pending (its value is a file path) or marked "/doing" or "/done".
        ' This loop looks for the first pending entry.
        For Each strWebPage As String In htSaveHtml.Keys
            If htSaveHtml(strWebPage).ToString <> "/doing" And _
                htSaveHtml(strWebPage).ToString <> "/done" Then
                strMhtFile = strWebPage
                strAddress = htSaveHtml(strWebPage).ToString
                ' The entry is marked "/doing" before saving starts, so a later call does not pick
                ' it up a second time.
                htSaveHtml(strWebPage) = "/doing"

                ' The options are set again on the shared _mht object for every page from
                ' htConfig, where a value of 1 turns an option on, so each save uses the current
                ' settings.
                _mht.StripScripts = False
                If htConfig("Mht_Remove_Script") = 1 Then _
                    _mht.StripScripts = True
                _mht.StripIframes = False
                If htConfig("Mht_Remove_Iframe") = 1 Then _
                    _mht.StripIframes = True
                _mht.AllowRecursiveFileRetrieval = False
                If htConfig("Mht_Recursive") = 1 Then _
                    _mht.AllowRecursiveFileRetrieval = True
                _mht.TextEncoding = Nothing
                _mht.AuthenticationRequired = False
                _mht.ProxyAuthenticationRequired = False
                Try
                    ' The stored value (the file path) is passed first and the key (the page
                    ' address) second.
                    _mht.SavePage(strAddress, strMhtFile)
                    htSaveHtml(strWebPage) = "/done"
                    ' Invoke runs the status update on the thread that owns the form, so this
                    ' works even when the method runs on another thread.
                    Invoke(New subDelegateHtml(AddressOf subResultOkHtml))
                Catch ex As Exception
                    ' A failed save is marked "/done" as well, so it is not retried unless the row
                    ' is queued again.
                    htSaveHtml(strWebPage) = "/done"
                    Invoke(New subDelegateHtml(AddressOf subResultNgHtml))
                    ' When Mht_Suppress_Error is 1, the failure only clears the status text and
                    ' shows no message box.
                    If htConfig("Mht_Suppress_Error") = 1 Then
                    Else
                        MessageBox.Show("エラー：HTMLファイルの取得に失敗しました。" & vbCrLf & _
                        "ファイル名：" & IO.Path.GetFileName(strAddress), "エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End Try
                ' Only one page is saved per call. Leaving right after the table has been written
                ' also stops the loop from going on over a table that has just changed.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Called through Invoke after a successful save. Refresh repaints the status strip at once.
    ''' </summary>
    Public Sub subResultOkHtml()
        tslblStatus.Text = "HTMLファイルを保存しました。"
        StatusStrip1.Refresh()
    End Sub

    Public Sub subResultNgHtml()
        tslblStatus.Text = ""
        StatusStrip1.Refresh()
    End Sub

    '----------------------------------------------------------------------
    '  ダウンロードメニュー[MHT保存]
    '----------------------------------------------------------------------
    Private Sub tsmenuSaveMht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuSaveMht.Click
        Dim strDate As String
        Dim strMhtFile As String
        Dim strWebPage As String
        If DataGridView.RowCount > 0 Then
            For Each cell As DataGridViewRow In DataGridView.SelectedRows
                strDate = DataGridView.Rows(cell.Index).Cells(3).Value.ToString.Replace("/", "-").Split(CChar(" "))(0)
                strMhtFile = strDirMht & "\" & fncConvertFileName(CStr(htConfig("Mht_File")), -1, cell.Index) & ".mht"
                strWebPage = CStr(DataGridView.Rows(cell.Index).Cells(10).Value)
                ' Same queue and markers as the HTML save, but kept in its own table htSaveMht and
                ' written to strDirMht with a .mht extension.
                htSaveMht(strWebPage) = strMhtFile
                TimerThread.Enabled = True
            Next
        End If
    End Sub

    Public Sub subBackgroundMht()
        Dim strAddress As String = ""
        Dim strMhtFile As String = ""
        ' Follows the same pattern as subBackgroundHtml: find the first pending entry, mark it
        ' "/doing", save it, then mark it "/done" whether the save succeeds or fails.
        For Each strWebPage As String In htSaveMht.Keys
            If htSaveMht(strWebPage).ToString <> "/doing" And _
                htSaveMht(strWebPage).ToString <> "/done" Then
                strMhtFile = strWebPage
                strAddress = htSaveMht(strWebPage).ToString
                htSaveMht(strWebPage) = "/doing"

                ' headers stays Nothing and is passed as is to SavePageArchive.
                Dim headers As Mht.Builder.FileStorage
                headers = Nothing
                _mht.StripScripts = False
                If htConfig("Mht_Remove_Script") = 1 Then _
                    _mht.StripScripts = True
                _mht.StripIframes = False
                If htConfig("Mht_Remove_Iframe") = 1 Then _
                    _mht.StripIframes = True
                _mht.AllowRecursiveFileRetrieval = False
                If htConfig("Mht_Recursive") = 1 Then _
                    _mht.AllowRecursiveFileRetrieval = True
                _mht.TextEncoding = Nothing
                _mht.AuthenticationRequired = False
                _mht.ProxyAuthenticationRequired = False
                Try
                    ' As with the HTML save, the stored file path goes first and the page address
                    ' last.
                    _mht.SavePageArchive(strAddress, headers, strMhtFile)
                    htSaveMht(strWebPage) = "/done"
                    Invoke(New subDelegateMht(AddressOf subResultOkMht))
                Catch ex As Exception
                    htSaveMht(strWebPage) = "/done"
                    Invoke(New subDelegateMht(AddressOf subResultNgMht))
                    If htConfig("Mht_Suppress_Error") = 1 Then
                    Else
                        MessageBox.Show("エラー：MHTファイルの取得に失敗しました。" & vbCrLf & _
                       "ファイル名：" & IO.Path.GetFileName(strAddress), "エラー", _
                       MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End Try
                ' One archive per call. Leaving right after the write stops the loop from going on
                ' over a table that has just changed.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Called through Invoke so that the status strip is updated on the form's own thread.
    ''' </summary>
    Public Sub subResultOkMht()
        tslblStatus.Text = "MHTファイルを保存しました。"
        StatusStrip1.Refresh()
    End Sub

    Public Sub subResultNgMht()
        tslblStatus.Text = ""
        StatusStrip1.Refresh()
    End Sub

End Class
