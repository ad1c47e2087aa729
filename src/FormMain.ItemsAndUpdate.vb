' Handles the main window's grid and menu commands and drives the timed refresh of all feeds. The
' grid commands (read, mark, delete) share one pattern: each selected row's column 5 id is grouped
' by its column 16 folder and column 17 database file, then one call per file is made with the
' comma-joined ids. OPML import walks an array of lines with a shared pointer, creating folders
' and site databases as it goes. The refresh timer hands queued sites to a fixed set of loader
' slots in intUpdXml, colours tree nodes by state, and stops itself once every slot is free.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Directory
Imports System.Threading
Imports Microsoft.Win32
Imports System.Data.SQLite

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "変数定義"
#End Region

#Region "subGridMidoku"
    ''' <summary>
    ''' Marks the selected articles as read, writes the flag per database file, then refreshes the
    ''' unread counts on the affected tree nodes.
    ''' </summary>
    Private Sub gridMidoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridMidoku.Click
        Dim htDisp As Hashtable = New Hashtable
        Dim nodParent As TreeNode
        Dim arrFile As String()
        Dim strDirPass As String
        Dim strDbFileName As String
        Dim strChkListId As String
        Dim objRow As DataGridViewRow
        Dim strChkFile As String

        subFlushKidoku()

        For Each objRow In DataGridView.SelectedRows
            ' Column 6 holds the read flag; it is set in the grid at once so the view changes
            ' before the databases are written.
            DataGridView.Item(6, objRow.Index).Value = 1
            ' Builds a key "folder\file.db" and appends the id and a comma. A missing Hashtable
            ' key yields Nothing, which concatenates as an empty string. For example, ids 3 and 7
            ' in "News\a.db" give the value "3,7,".
            htDisp(DataGridView.Item(16, objRow.Index).Value & "\" & DataGridView.Item(17, objRow.Index).Value) = htDisp(DataGridView.Item(16, objRow.Index).Value & "\" & DataGridView.Item(17, objRow.Index).Value) & (DataGridView.Item(5, objRow.Index).Value & ",")
        Next

        DataGridView.Enabled = False
        ' The current cell is moved only when there is a current row.
        If DataGridView.CurrentRow IsNot Nothing Then
            DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(1)
            DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(0)
        End If
        DataGridView.Enabled = True

        For Each strChkFile In htDisp.Keys
            ' The key splits into the folder (index 0) and the database file (index 1). Trimming
            ' "\" means a feed with an empty folder resolves to strDirData itself instead of a
            ' path ending in a backslash.
            arrFile = Split(strChkFile, "\")
            strDirPass = strDirData + "\" + arrFile(0)
            strDirPass = strDirPass.Trim("\")
            strDbFileName = arrFile(1)
            ' Drops the trailing comma, turning "3,7," into "3,7".
            strChkListId = htDisp(strChkFile).ToString.Trim(",")
            subReadFlag(1, strDbFileName, strDirPass, strChkListId)
        Next

        ' Image indexes 3 and above mark folders; 0 to 2 are feeds. For a folder, only the child
        ' feeds whose file was touched are refreshed, followed by the folder's own count.
        If TreeView.SelectedNode.ImageIndex >= 3 Then
            For Each nodParent In TreeView.SelectedNode.Nodes
                If nodParent.ImageIndex <= 2 Then
                    ' Rebuilds the same "folder\file.db" key from the node texts, with "購読"
                    ' removed from the folder text. An absent key returns Nothing, which VB
                    ' compares as equal to "", so untouched feeds are skipped.
                    If htDisp(fncNodeHead(nodParent.Parent.Text).ToString.Replace("購読", "") + "\" & fncNodeHead(nodParent.Text) & ".db") <> "" Then
                        subDispMidokuNode(nodParent)
                    End If
                End If
            Next
            subDispMidokuFolder(TreeView.SelectedNode)
        Else
            subDispMidokuNF(TreeView.SelectedNode)
        End If
    End Sub
#End Region

#Region "subGridMark"
    Private Sub gridMarkOn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMarkOn1.Click
        subGridMark(1)
    End Sub

    Private Sub gridMarkOn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMarkOn2.Click
        subGridMark(2)
    End Sub

    Private Sub gridMarkOn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMarkOn3.Click
        subGridMark(3)
    End Sub

    Private Sub gridMarkOn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMarkOn4.Click
        subGridMark(4)
    End Sub

    Private Sub gridMarkOn5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMarkOn5.Click
        subGridMark(5)
    End Sub

    Private Sub gridMarkOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMarkOff.Click
        subGridMark(0)
    End Sub

    ''' <summary>
    ''' Sets mark intMarkFlag (0 clears it) on the selected rows and stores it per database file.
    ''' For marks the configuration enables, it also queues HTML or MHT saves of each article.
    ''' </summary>
    Private Sub subGridMark(ByVal intMarkFlag As Integer)
        Dim htDisp As Hashtable = New Hashtable
        Dim strDirPass As String
        Dim strDbFileName As String
        Dim strChkListId As String
        Dim objRow As DataGridViewRow
        Dim strChkFile As String

        Dim strMarkFlag As String

        subFlushKidoku()

        Dim arrMark As String() = Nothing

        ' A leading "0/" is prepended so arrMark(n) lines up with mark n and mark 0 (clear) never
        ' triggers a save. For example, Mht_Mark "1/0/0/0/1" becomes "0/1/0/0/0/1", so only marks
        ' 1 and 5 save.
        strMarkFlag = "0/" + htConfig("Mht_Mark").ToString

        ' マーク分割
        arrMark = strMarkFlag.Split("/")

        For Each objRow In DataGridView.SelectedRows
            ' Column 7 holds the mark value shown in the grid.
            DataGridView.Item(7, objRow.Index).Value = intMarkFlag
            htDisp(DataGridView.Item(16, objRow.Index).Value & "\" & DataGridView.Item(17, objRow.Index).Value) = htDisp(DataGridView.Item(16, objRow.Index).Value & "\" & DataGridView.Item(17, objRow.Index).Value) & (DataGridView.Item(5, objRow.Index).Value & ",")

            ' The saves run only when both the global Mark_Html or Mark_Mht switch and the
            ' per-mark entry are 1.
            If htConfig("Mark_Html") = 1 And arrMark(intMarkFlag) = 1 Then
                subSaveHtml(intMarkFlag, objRow.Index)
            End If
            If htConfig("Mark_Mht") = 1 And arrMark(intMarkFlag) = 1 Then
                subSaveMht(intMarkFlag, objRow.Index)
            End If

        Next

        DataGridView.Enabled = False
        If DataGridView.CurrentRow IsNot Nothing Then
            DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(1)
            DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(0)
        End If
        DataGridView.Enabled = True

        For Each strChkFile In htDisp.Keys
            ' arrMark is no longer needed for mark lookup after the row loop, so it is reused here
            ' to hold the split key.
            arrMark = Nothing
            arrMark = Split(strChkFile, "\")
            strDirPass = strDirData + "\" + arrMark(0)
            strDirPass = strDirPass.Trim("\")
            strDbFileName = arrMark(1)
            strChkListId = htDisp(strChkFile).ToString.Trim(",")
            subMark(intMarkFlag, strDbFileName, strDirPass, strChkListId)
        Next
    End Sub
#End Region

#Region "subSaveHtml"
    ' hmlファイルを保存
    Public Sub subSaveHtml(ByVal intMarkFlag As Integer, ByVal intRow As Integer)
        Dim arrWeekStr As String()
        Dim strDate As String
        Dim strSaveFileName As String
        Dim strUrl As String

        arrWeekStr = DataGridView.Rows(intRow).Cells(3).Value.ToString.Replace("/", "-").Split(" ")
        strDate = arrWeekStr(0)
        ' The file name comes from the Mht_File pattern applied to the mark and the row. Column 10
        ' of the grid is the article URL.
        strSaveFileName = strDirHtml + "\" & fncConvertFileName(htConfig("Mht_File"), intMarkFlag, intRow) & ".html"
        strUrl = DataGridView.Rows(intRow).Cells(10).Value

        htSaveHtml(strUrl) = strSaveFileName

        TimerThread.Enabled = True
    End Sub
#End Region

#Region "subSaveMht"
    ' mhtファイルを保存
    Public Sub subSaveMht(ByVal intMarkFlag As Integer, ByVal intRow As Integer)
        Dim arrWeekStr As String()
        Dim strDate As String
        Dim strSaveFileName As String
        Dim strUrl As String

        arrWeekStr = DataGridView.Rows(intRow).Cells(3).Value.ToString.Replace("/", "-").Split(" ")
        strDate = arrWeekStr(0)
        strSaveFileName = strDirMht + "\" & fncConvertFileName(htConfig("Mht_File"), intMarkFlag, intRow) & ".mht"
        strUrl = DataGridView.Rows(intRow).Cells(10).Value

        htSaveMht(strUrl) = strSaveFileName

        TimerThread.Enabled = True
    End Sub
#End Region

#Region "subURLコピー"
    ''' <summary>
    ''' Copies the URLs of the selected rows to the clipboard, one per line.
    ''' </summary>
    Private Sub gridUrlCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridUrlCopy.Click
        Dim strCopy As String = ""
        Dim objRow As DataGridViewRow

        For Each objRow In DataGridView.SelectedRows
            ' Each URL is prepended, so the text lists rows in the reverse of the SelectedRows
            ' enumeration order. Trim then removes the newline left after the last entry.
            strCopy = DataGridView.Item(10, objRow.Index).Value.ToString + vbNewLine + strCopy
        Next

        strCopy = strCopy.Trim()

        Clipboard.SetText(strCopy)
    End Sub
#End Region

#Region "Click メモ作成"
    ''' <summary>
    ''' The memo dialog opens modally, and only while the grid has rows.
    ''' </summary>
    Private Sub gridMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridMemo.Click
        Dim myFormMemo As FormMemo
        If DataGridView.RowCount > 0 Then
            myFormMemo = New FormMemo
            myFormMemo.ShowDialog()
        End If
    End Sub
#End Region

#Region "subGridDel"
    ' 記事を削除
    Private Sub gridDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDel.Click

#Region "変数定義"
        Dim arrFile As String()
        Dim strDirPass As String
        Dim strDbFileName As String
        Dim strChkListId As String
        Dim htDisp As Hashtable = New Hashtable
        Dim objRow As DataGridViewRow
        Dim strChkFile As String
#End Region

        subFlushKidoku()

        ' Button2 (Cancel) is the default, so pressing Enter alone deletes nothing.
        If MessageBox.Show("選択記事を削除しますか？", "記事の削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = DialogResult.OK Then

            For Each objRow In DataGridView.SelectedRows
                htDisp(DataGridView.Item(16, objRow.Index).Value & "\" & DataGridView.Item(17, objRow.Index).Value) = htDisp(DataGridView.Item(16, objRow.Index).Value & "\" & DataGridView.Item(17, objRow.Index).Value) & (DataGridView.Item(5, objRow.Index).Value & ",")
            Next

            For Each strChkFile In htDisp.Keys
                arrFile = Split(strChkFile, "\")
                strDirPass = strDirData + "\" + arrFile(0)
                strDirPass = strDirPass.Trim("\")
                strDbFileName = arrFile(1)
                strChkListId = htDisp(strChkFile).ToString.Trim(",")
                subDelGridRow(strDbFileName, strDirPass, strChkListId)
            Next
            ' Runs the tree selection handler again so the grid and counts are reloaded without
            ' the deleted rows.
            TreeView_AfterSelect(Nothing, Nothing)
            DataGridView.Focus()
        End If
    End Sub
#End Region

#Region "Find_Click"
    ''' <summary>
    ''' Each click opens a new, non-modal search window.
    ''' </summary>
    Private Sub tsmenuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuFind.Click
        Dim FindFrm As FormFind

        FindFrm = New FormFind()
        FindFrm.Show()
    End Sub
#End Region

#Region "Extract_Click"
    ''' <summary>
    ''' Each click opens a new, non-modal extract window.
    ''' </summary>
    Private Sub tsmenuExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuExtract.Click
        Dim FindFrm As FormExtract

        FindFrm = New FormExtract()
        FindFrm.Show()
    End Sub
#End Region

#Region "切り取り"
    ''' <summary>
    ''' Cuts text from whichever input has focus. For the two text boxes, the selection is copied
    ''' and then removed by joining the text before and after it. For a focused browser, Ctrl+X is
    ''' sent so the page handles the cut itself.
    ''' </summary>
    Private Sub tsmenuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuCut.Click
#Region "変数定義"
        Dim myWebBrowser As WebBrowser
        Dim strWebUrl1 As String
        Dim strWebUrl2 As String
#End Region

        If txtWebUrl.Focused Then
            Clipboard.SetDataObject(txtWebUrl.SelectedText)
            strWebUrl1 = txtWebUrl.Text.Substring(0, txtWebUrl.SelectionStart)
            ' SelectionStart + SelectionLength is the index just past the selection; Substring
            ' from there keeps the rest of the text.
            strWebUrl2 = txtWebUrl.Text.Substring(txtWebUrl.SelectionStart + txtWebUrl.SelectionLength)
            txtWebUrl.Text = strWebUrl1 + strWebUrl2

        ElseIf tstxtKeyword.Focused Then
            Clipboard.SetDataObject(tstxtKeyword.SelectedText)
            strWebUrl1 = tstxtKeyword.Text.Substring(0, tstxtKeyword.SelectionStart)
            strWebUrl2 = tstxtKeyword.Text.Substring(tstxtKeyword.SelectionStart + tstxtKeyword.SelectionLength)
            tstxtKeyword.Text = strWebUrl1 + strWebUrl2

        Else
            ' Each control on the selected tab is taken as a WebBrowser, and the key goes only to
            ' the one with focus.
            For Each myWebBrowser In TabControl.SelectedTab.Controls
                If myWebBrowser.Focused Then
                    SendKeys.Send("^x")
                End If
            Next
        End If
    End Sub
#End Region

#Region "コピー"
    ''' <summary>
    ''' Copies the selection of the focused text box directly; a focused browser receives Ctrl+C
    ''' instead.
    ''' </summary>
    Private Sub tsmenuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuCopy.Click
#Region "変数定義"
        Dim myWebBrowser As WebBrowser
#End Region

        If txtWebUrl.Focused Then
            Clipboard.SetDataObject(txtWebUrl.SelectedText)

        ElseIf tstxtKeyword.Focused Then
            Clipboard.SetDataObject(tstxtKeyword.SelectedText)

        Else
            For Each myWebBrowser In TabControl.SelectedTab.Controls
                If myWebBrowser.Focused Then
                    SendKeys.Send("^c")
                End If
            Next
        End If
    End Sub
#End Region

#Region "貼り付け"
    ''' <summary>
    ''' Every case sends Ctrl+V, which goes to the focused control, so the text box or page performs
    ''' the paste itself.
    ''' </summary>
    Private Sub tsmenuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuPaste.Click
#Region "変数定義"
        Dim myWebBrowser As WebBrowser
#End Region

        If txtWebUrl.Focused Then
            SendKeys.Send("^v")

        ElseIf tstxtKeyword.Focused Then
            SendKeys.Send("^v")

        Else
            For Each myWebBrowser In TabControl.SelectedTab.Controls
                If myWebBrowser.Focused Then
                    SendKeys.Send("^v")
                End If
            Next
        End If
    End Sub
#End Region

#Region "subAllSelect"
    ''' <summary>
    ''' Selects all text in a focused text box, or all page content in a focused browser. When
    ''' neither has focus, it selects every grid row.
    ''' </summary>
    Private Sub tsmenuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuSelectAll.Click
        ' ページ内全選択
#Region "変数定義"
        Dim myWebBrowser As WebBrowser
#End Region

        If txtWebUrl.Focused Then
            txtWebUrl.SelectAll()

        ElseIf tstxtKeyword.Focused Then
            tstxtKeyword.SelectAll()

        Else
            For Each myWebBrowser In TabControl.SelectedTab.Controls
                If myWebBrowser.Focused Then
                    SendKeys.Send("^a")
                    ' Leaving here keeps the grid's SelectAll below from also running.
                    Exit Sub
                End If
            Next
            DataGridView.SelectAll()
        End If
    End Sub
#End Region

#Region "fncGetParentFolder"
    ' 親フォルダ名を返す
    Public Function fncGetParentFolder(ByVal strNode As TreeNode)

#Region "変数定義"
        Dim strReturn As String = ""
#End Region

        If strNode.ImageIndex < 3 Then
            If strNode.Level <> 1 Then
                strReturn = fncNodeHead(strNode.Parent.Text)
            End If
        End If

        Return strReturn

    End Function
#End Region

#Region "subOpmlMakeFile"
    '******************************************************************************
    ' 名称     : subOpmlMake
    ' 機能     : OPMLファイルをDBデータに実行
    ' 機能説明 : 特になし
    ' 備考     : 特になし
    '******************************************************************************
    Public Sub subOpmlMakeFile(ByRef intPointer As Integer, ByVal strLastFolder As String, ByVal strArrOpml As String())

#Region "変数定義"
        Dim strDirPass As String
        Dim strFeedName As String
        Dim strFeedURL As String
#End Region

        strFeedName = fncHtmlDecode(fncGetElement(strArrOpml(intPointer), "text=""", """", 0))
        strFeedURL = fncHtmlDecode(fncGetElement(strArrOpml(intPointer), "url=""", """", 0))
        strDirPass = strDirData + "\" + strLastFolder

        subCreateSiteDB(strFeedName, strDirPass, strFeedURL)
    End Sub
#End Region

#Region "subOpmlMakeFolder"
    '******************************************************************************
    ' 名称     : subOpmlMake
    ' 機能     : OPMLファイルをDBデータに実行
    ' 機能説明 : 特になし
    ' 備考     : 特になし
    '******************************************************************************
    Public Sub subOpmlMakeFolder(ByRef intPointer As Integer, ByVal strArrOpml As String())
        Try
#Region "変数定義"
            Dim intPlus As Integer
            Dim strFindName As String
            Dim strFolderFullName As String
#End Region

            strFolderFullName = fncHtmlDecode(fncGetElement(strArrOpml(intPointer), "text=""", """", 0))
            ' Characters Windows does not accept in file names, plus comma and semicolon, become
            ' "_", and " (" loses its space, so the OPML title can serve as a directory name.
            strFolderFullName = strFolderFullName.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_").Replace("?", "_").Replace("""", "_").Replace("<", "_").Replace(">", "_").Replace("|", "_").Replace(",", "_").Replace(";", "_").Replace(" (", "(")
            intPlus = 1

            ' Picks the first name not already taken by a file or directory. "News" is tried
            ' first, then "News2", "News3" and so on, since the count 1 adds no suffix.
            Do
                If intPlus = 1 Then
                    strFindName = strFolderFullName
                Else
                    strFindName = strFolderFullName + intPlus.ToString
                End If
                If Not File.Exists(strDirData + "\" + strFindName) AndAlso _
                   Not Directory.Exists(strDirData + "\" + strFindName) Then
                    Exit Do
                Else
                    intPlus = intPlus + 1
                End If
            Loop

            CreateDirectory(strDirData + "\" + strFindName)
            Do While intPointer < strArrOpml.Length - 1
                intPointer = intPointer + 1
                ' An outline with a url attribute is a feed and goes into this folder. One without
                ' it is a nested folder, handled by recursion, which creates its directory
                ' directly under strDirData as well.
                If strArrOpml(intPointer).ToLower.Contains("<outline") Then
                    If strArrOpml(intPointer).ToLower.Contains("url=") Then
                        subOpmlMakeFile(intPointer, strFindName, strArrOpml)
                    Else
                        subOpmlMakeFolder(intPointer, strArrOpml)
                    End If
                ElseIf strArrOpml(intPointer).ToLower.Contains("</outline>") Then
                    Exit Sub
                End If
            Loop
        Catch ex As Exception
            subErrorMessage("FormMain/subOpmlMakeFolder", ex)
        End Try
    End Sub
#End Region

#Region "TimerThread更新"
    Private Sub Timer_Web_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Web.Tick
    End Sub
#End Region

#Region "取得タイマー"
    ' 更新
    Private Sub Timer_Upd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Upd.Tick

#Region "変数定義"
        Dim intUpdXmlFile As Integer
        Dim intUpdFolderCount As Integer
        Dim nodChild As TreeNode
        Dim strUpdXmlUrl As String
        Dim strCallTime As String = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")
#End Region

        ' An empty queue has nothing to hand out, so the run goes straight to finishing.
        If intUpdPointer > intUpdMax Then intUpdFlag = 0

        ' すべて更新の場合、更新している場合
        If intUpdFlag = 1 And intUpdWorkFlag = 0 Then
            intUpdWorkFlag = 1

            For intUpdXmlFile = 0 To intUpdXml.Length - 1
                subDoEvents()
                ' RSS1が更新されていない場合
                If intUpdXml(intUpdXmlFile) <= 0 Then

                    tslblStatus.Text = "更新中..."

                    If intConsoleFlag = 1 Then
                        Console.WriteLine(strCallTime + "  すべて更新  タイマー  スレッド番号:" + intUpdXmlFile.ToString + " / 前ポインタ番号:" + intUpdXml(intUpdXmlFile).ToString + " / ポインタ番号:" + intUpdPointer.ToString)
                    End If

                    ' 更新中だったら更新済みにする
                    If intUpdXml(intUpdXmlFile) < 0 Then
                        If nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Level = 2 Then
                            ' Counts siblings still shown as updating (image 2). This node is
                            ' itself still 2 at this point, so a count of 1 or less means it was
                            ' the folder's last one, and the folder turns green (3).
                            intUpdFolderCount = 0
                            For Each nodChild In nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Parent.Nodes
                                If nodChild.ImageIndex = 2 Then
                                    intUpdFolderCount = intUpdFolderCount + 1
                                End If
                            Next
                            If intUpdFolderCount <= 1 Then
                                ' フォルダを緑にする
                                nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Parent.SelectedImageIndex = 3
                                nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Parent.ImageIndex = 3
                            End If
                        End If
                        subDispMidokuNF(nodUpdNode(-1 * intUpdXml(intUpdXmlFile)))
                        nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).SelectedImageIndex = 1
                        nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).ImageIndex = 1
                        intUpdXml(intUpdXmlFile) = 0
                    End If

                    ' ポインタサイトを更新中（オレンジ)にする
                    nodUpdNode(intUpdPointer).SelectedImageIndex = 2
                    nodUpdNode(intUpdPointer).ImageIndex = 2
                    If nodUpdNode(intUpdPointer).Level = 2 Then
                        nodUpdNode(intUpdPointer).Parent.SelectedImageIndex = 4
                        nodUpdNode(intUpdPointer).Parent.ImageIndex = 4
                    End If

                    ' The feed address is read from the site's own database in strDirData\folder.
                    strUpdXmlUrl = fncGetFeedURL(strUpdFile(intUpdPointer) + ".db", strDirData + "\" + strUpdFolder(intUpdPointer))

                    Try
                        ' BGにしたらループは要らない
                        intUpdXml(intUpdXmlFile) = intUpdPointer
                        arrxm(intUpdXmlFile).LoadAsync(strUpdXmlUrl)
                    Catch ex As Exception
                        If intConsoleFlag = 1 Then
                            Console.WriteLine(strCallTime + "  すべて更新  タイマー  Error_LoadAsync" + "  スレッド番号:" + intUpdXmlFile.ToString + " / 前ポインタ番号:" + intUpdXml(intUpdXmlFile).ToString + " / ポインタ番号:" + intUpdPointer.ToString + " / フィードURL:" + strUpdXmlUrl + " / エラーメッセージ:" + ex.Message)
                        End If
                        ' 更新済みにする
                        subDispMidokuNF(nodUpdNode(intUpdPointer))
                        nodUpdNode(intUpdPointer).SelectedImageIndex = 1
                        nodUpdNode(intUpdPointer).ImageIndex = 1
                        intUpdXml(intUpdXmlFile) = 0
                    End Try

                    ' Moves on to the next site. With 3 slots, pointer 5 and max 6, sites 5 and 6
                    ' are started, the pointer becomes 7, and the flag drops to 0, leaving the
                    ' third slot free.
                    intUpdPointer = intUpdPointer + 1
                    If intUpdPointer > intUpdMax Then
                        intUpdFlag = 0
                        Exit For
                    End If
                End If
            Next

            intUpdWorkFlag = 0

        ElseIf intUpdFlag = 0 And intUpdWorkFlag = 0 Then

            intUpdWorkFlag = 1
            ' 更新が終了した場合
            Dim intThreadCount As Integer = 0
            ' Finishing phase: slots with negated indexes are finalized, and busy slots are
            ' counted. Just-finalized slots count too, so the timer always runs at least one more
            ' tick after the last one clears.
            For intUpdXmlFile = 0 To intUpdXml.Length - 1
                subDoEvents()
                ' http通信に失敗などでアイコンが更新中（オレンジのままだったら更新済みにする）
                If intUpdXml(intUpdXmlFile) < 0 Then
                    subDispMidokuNF(nodUpdNode(Math.Abs(intUpdXml(intUpdXmlFile))))
                    nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).SelectedImageIndex = 1
                    nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).ImageIndex = 1

                    ' フォルダを緑にする
                    If nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Level = 2 AndAlso nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Parent.Nodes.Cast(Of TreeNode).Count(Function(n) n.ImageIndex = 2) = 0 Then
                        nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Parent.SelectedImageIndex = 3
                        nodUpdNode(-1 * intUpdXml(intUpdXmlFile)).Parent.ImageIndex = 3
                    End If
                    intUpdXml(intUpdXmlFile) = 0
                    intThreadCount = intThreadCount + 1
                ElseIf intUpdXml(intUpdXmlFile) > 0 Then
                    intThreadCount = intThreadCount + 1
                End If
            Next
            ' With no slot busy, the status text and notify-icon count are cleared, the tree is
            ' rebuilt around the selected node, and the timer stops.
            If intThreadCount = 0 Then
                tslblStatus.Text = ""
                StatusStrip1.Refresh()

                ' 更新数非表示
                subNotifyIcon(0)
                subTreeView(fncNodeHead(TreeView.SelectedNode.Text), "")

                Timer_Upd.Enabled = False
            End If
            intUpdWorkFlag = 0
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the next sibling tree node that has matching articles, per the Next_Item setting.
    ''' </summary>
    Private Sub subNextSite()
        ' 記事が一件もない時に表示
#Region "変数定義"
        Dim nodFind As TreeNode
        Dim strFeedFileName As String
        Dim strFolderName As String
        Dim intFindCount As Integer
#End Region

        If TreeView.SelectedNode.NextNode Is Nothing Then
            Exit Sub
        ElseIf intGridKeyCount >= 1 Or DataGridView.Rows.Count = 0 Then
            nodFind = TreeView.SelectedNode.NextNode
            Do While nodFind IsNot Nothing
                strFeedFileName = ""
                strFolderName = ""
                ' A collapsed folder counts as 0 and is passed over, so the search only stops at
                ' folders that are expanded.
                If nodFind.ImageIndex >= 3 Then
                    If nodFind.IsExpanded Then
                        intFindCount = fncFolderItemCount(htConfig("Next_Item"), 0, nodFind)
                    Else
                        intFindCount = 0
                    End If
                Else
                    Dim strFolderName2 As String = fncGetParentFolder(nodFind)
                    strFeedFileName = fncNodeHead(nodFind.Text) & ".db"
                    ' Builds the same folder path as the grid commands; a feed outside any folder
                    ' resolves to strDirData after the trim.
                    strFolderName = strDirData + "\" + strFolderName2
                    strFolderName = strFolderName.Trim("\")
                    intFindCount = fncItemCount(htConfig("Next_Item"), 0, strFeedFileName, strFolderName)
                End If
                ' 該当するフィードを発見した場合
                If intFindCount > 0 Then
                    ' Setting SelectedNode raises the tree's AfterSelect event, which is what
                    ' fills the grid checked just below.
                    TreeView.SelectedNode = nodFind
                    If TreeView.SelectedNode.NextNode Is Nothing And TreeView.SelectedNode.ImageIndex >= 3 Then
                        ' Showing the last child before the node itself scrolls the tree so the
                        ' node and the items under it are in view.
                        TreeView.SelectedNode.LastNode.EnsureVisible()
                        TreeView.SelectedNode.EnsureVisible()
                    Else
                        TreeView.SelectedNode.Parent.LastNode.EnsureVisible()
                        TreeView.SelectedNode.EnsureVisible()
                    End If
                    If DataGridView.Rows.Count > 0 Then
                        DataGridView.Rows(0).Selected = True
                        DataGridView.Focus()
                        ' Calls the current-cell handler directly so the first article is shown
                        ' without waiting for a user action.
                        DataGridView_CurrentCellChanged(Nothing, Nothing)

                        Exit Do
                    Else
                        DataGridView.Focus()
                        Exit Do
                    End If
                End If
                nodFind = nodFind.NextNode
            Loop
            intGridKeyCount = 0
        Else
            intGridKeyCount = intGridKeyCount + 1
        End If

    End Sub
#End Region

    ''' <summary>
    ''' The menu item reuses the tree's new-feed handler, passing no sender or event data.
    ''' </summary>
    Private Sub tsmenuShinkiFeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuShinkiFeed.Click
        treeShinki_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The menu item reuses the tree's new-folder handler, passing no sender or event data.
    ''' </summary>
    Private Sub tsmenuFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuFolder.Click
        treeFolder_Click(Nothing, Nothing)
    End Sub
End Class
