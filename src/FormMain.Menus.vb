' Handles the main window's menus, toolbar buttons, tray icon and search-engine picker for a feed
' reader whose feeds sit in a tree with folders. OPML import reads the chosen file as UTF-8 and
' asks fncEncType for its encoding, re-reading it when that differs. It then hands each outline
' line to a folder or feed helper and rebuilds the tree with subTreeView. Export walks the tree's
' first two levels and writes the OPML text in one go. Most other handlers only forward to tree or
' grid handlers with Nothing arguments, or flip an htConfig entry and keep a toolbar image and
' tooltip from ImageList_Menu in step with it.
Imports System.ServiceModel
Imports System.Web
Imports System.Drawing.Printing
Imports System.Xml
Imports System.ServiceModel.Syndication
Imports System.Resources
Imports System.Threading

Imports System.Net.WebRequestMethods

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "ファイルメニュー"
    ''' <summary>
    ''' Only an OK result from the dialog leads to an import; cancelling returns before anything is
    ''' read. The success message depends on the Boolean that fncOpmlImport returns.
    ''' </summary>
    Private Sub tsmenuImport_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuImport.Click

        Dim dlg As New OpenFileDialog()

        Try

            'はじめのファイル名を指定する
            dlg.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
            'Filterプロパティを設定する
            dlg.Filter = "OPMLファイル(*.opml)|*.opml|すべてのファイル(*.*)|*.*"
            '[ファイルの種類]ではじめに選択されるものを指定するけど0（デフォルト)
            'フィルタインデックスは1から始まる
            dlg.FilterIndex = 1
            'Titleを設定する
            dlg.Title = "OPMLファイルのインポート"

            'ダイアログを表示する
            Dim strPathOpml As String

            If dlg.ShowDialog() = DialogResult.OK Then
                strPathOpml = (dlg.FileName)
            Else
                Return
            End If

            'OPMLファイルのインポート処理
            ' This message appears only when the import ended without an error.
            If fncOpmlImport(strPathOpml) Then MessageBox.Show("OPMLファイルをインポートしました。")


        Catch ex As Exception
            ' fncOpmlImport catches and reports its own errors, so this handler mainly sees
            ' failures from setting up or showing the dialog.
            Call subErrorMessage("FormMain/tsmenuImport_Click", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when every step, including the tree rebuild, ran without an exception; on
    ''' any error the function value is never assigned, so it keeps the Boolean default of False.
    ''' </summary>
    Function fncOpmlImport(ByVal strPathOpml As String) As Boolean

        Dim intEncode As Integer
        Dim fsLoad
        Dim aryLine() As String
        Dim strLine As String
        Dim strCode As String
        Dim strEncType As String
        Dim i As Integer
        ' Catch ex below has no As clause, so it reuses this variable to receive the exception.
        Dim ex As Exception

        Try

            ' The flag stays 0 for the whole import and returns to 1 after the tree is rebuilt, or
            ' after an error.
            intActiveFlag = 0

            '状態表示
            tslblStatus.Text = "OPMLファイルをインポート中..."

            '時間のかかる処理などをしている時に、カーソルを砂時計マークに設定
            Me.Cursor = Cursors.WaitCursor
            '時間のかかる処理をする
            Me.Refresh()

            'OPMLファイルの文字コード判別
            fsLoad = New System.IO.StreamReader(strPathOpml, System.Text.Encoding.GetEncoding(65001))
            ' The first read always uses code page 65001 (UTF-8), and fncEncType judges the
            ' encoding from that text.
            strCode = fsLoad.ReadToEnd()
            fsLoad.Close()

            strEncType = fncEncType(strCode)

            ' When the result is "UTF-8", the text from the first read is kept and the file is
            ' opened only once.
            If strEncType <> "UTF-8" Then

                ' The detected name is mapped to a code page: SJIS to 932, EUC-JP to 51932, JIS to
                ' 50220. Any other name falls back to UTF-8, which reads the same text again.
                Select Case strEncType
                    Case "SJIS"
                        intEncode = 932
                    Case "EUC-JP"
                        intEncode = 51932
                    Case "JIS"
                        intEncode = 50220
                    Case Else
                        intEncode = 65001
                End Select

                ' The file is read again from the start in the chosen encoding, replacing the
                ' UTF-8 text.
                fsLoad = New System.IO.StreamReader(strPathOpml, System.Text.Encoding.GetEncoding(intEncode))
                strCode = fsLoad.ReadToEnd()
                fsLoad.Close()

            End If

            '改行コードがばらばらのファイルがあったので改行コード統一
            strCode = strCode.Replace(vbCr, "")

            '改行でパース
            aryLine = strCode.Split(vbLf)

            ' strLine starts empty and is passed into every feed call in the loop below.
            strLine = ""

            ' i is raised before it is used, so indexes 1 through Length-1 are examined and index
            ' 0 is not. With 5 lines, indexes 1, 2, 3 and 4 are read. With a single line the loop
            ' never runs, and nothing is imported but the tree is still rebuilt.
            i = 0

            'ファイルの行数分ループ
            Do Until i >= aryLine.Length - 1

                i += 1

                ' Both tests ignore case. Any attribute ending in "url=", such as xmlUrl or
                ' htmlUrl, makes the line count as a feed; an outline without one counts as a
                ' folder.
                If aryLine(i).ToLower.Contains("<outline") Then
                    If aryLine(i).ToLower.Contains("url=") Then
                        'フォルダ以外の処理
                        Call subOpmlMakeFile(i, strLine, aryLine)
                    Else
                        'フォルダの処理
                        Call subOpmlMakeFolder(i, aryLine)
                    End If
                End If

            Loop

            'DBからツリービュー作成
            Call subTreeView("", "")
            ' Reached only after every line has been handed on and the tree has been rebuilt from
            ' the database.
            fncOpmlImport = True

        Catch ex
            Call subErrorMessage("FormMain/subOpmlImport", ex)
        Finally
            ' Runs on success and on error, so the flag, the cursor and the status text are always
            ' restored.
            intActiveFlag = 1
            'カーソルを元に戻す
            Me.Cursor = Cursors.Default
            tslblStatus.Text = ""
        End Try

    End Function

    ''' <summary>
    ''' Builds the whole OPML document as one string, then writes it in a single step. Only the
    ''' root's children and their children are visited, so an outline nests at most one level deep.
    ''' </summary>
    Private Sub tsmenuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuExport.Click

        Dim nodNode1 As TreeNode
        Dim nodNode2 As TreeNode
        Dim dlg As New SaveFileDialog()
        Dim strOpml As String
        Dim strPathOpml As String
        ' "R" gives the RFC 1123 date pattern used in the OPML head, which is labelled GMT, so the
        ' time is taken in UTC. Round-tripping through a string drops fractions of a second.
        Dim strDate As String = Format(DateTime.UtcNow, "R")
        Dim fsSave As System.IO.StreamWriter
        Dim ex As Exception

        Try

            'はじめのファイル名を指定する
            dlg.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
            'Filterプロパティを設定する
            dlg.Filter = "OPMLファイル(*.opml)|*.opml|すべてのファイル(*.*)|*.*"
            '[ファイルの種類]ではじめに選択されるものを指定するけど0（デフォルト)
            'フィルタインデックスは1から始まる
            dlg.FilterIndex = 1
            'Titleを設定する
            dlg.Title = "OPMLファイルのエクスポート"

            'ダイアログを表示する
            If dlg.ShowDialog() = DialogResult.OK Then
                strPathOpml = (dlg.FileName)
            Else
                Return
            End If

            ' The declaration says UTF-8, which matches the code page 65001 used by the writer
            ' below.
            strOpml = ("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf)
            strOpml &= ("<opml version=""1.1"">" & vbCrLf)

            strOpml &= ("<head>" & vbCrLf)
            strOpml &= ("<title>" & strAppName & " Export</title>" & vbCrLf)
            strOpml &= ("<ownerName></ownerName>" & vbCrLf)
            strOpml &= ("<dateCreated>" & strDate & "</dateCreated>" & vbCrLf)
            strOpml &= ("<dateModified>" & strDate & "</dateModified>" & vbCrLf)
            strOpml &= ("</head>" & vbCrLf)

            strOpml &= ("<body>" & vbCrLf)

            ' Every node read sits directly under the first root node, TreeView.Nodes(0). An image
            ' index of 3 or more marks a folder, and 2 or less marks a feed.
            For Each nodNode1 In TreeView.Nodes(0).Nodes

                'フォルダの処理
                If nodNode1.Level = 1 And nodNode1.ImageIndex >= 3 Then
                    ' The ampersand is replaced first, so entities added by the later replacements
                    ' are not escaped again. For example, a"b becomes a&quot;b; with & done last
                    ' it would become a&amp;quot;b.
                    strOpml &= ("<outline text=""" & fncNodeHead(nodNode1.Text).Replace("&", "&amp;").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;") & """" & ">" & vbCrLf)
                    ' Only feed nodes inside a folder are written, indented two spaces. A folder
                    ' nested in a folder has an image index of 3 or more, so it is dropped.
                    For Each nodNode2 In nodNode1.Nodes
                        'フォルダ以外の処理　既読TLは除く
                        If nodNode2.ImageIndex <= 2 Then
                            strOpml &= ("  " & fncOpmlChild(nodNode2))
                        End If
                    Next
                    strOpml &= ("</outline>" & vbCrLf)
                End If

                'フォルダ以外の処理　既読TLは除く
                If nodNode1.ImageIndex <= 2 Then
                    ' Feeds directly under the root are written at body level, outside any folder
                    ' outline.
                    strOpml &= (fncOpmlChild(nodNode1))
                End If
            Next

            strOpml &= ("</body>" & vbCrLf)
            strOpml &= ("</opml>" & vbCrLf)

            ' Passing False overwrites an existing file instead of appending to it.
            fsSave = New System.IO.StreamWriter(strPathOpml, False, System.Text.Encoding.GetEncoding(65001))
            fsSave.Write(strOpml)
            fsSave.Close()

            MessageBox.Show("OPMLファイルをエクスポートしました。")


        Catch ex
            Call subErrorMessage("FormMain/tsmenuExport_Click", ex)
        End Try

    End Sub

    'OPMLファイルのフィードURL作成
    Private Function fncOpmlChild(nodNode As TreeNode)

        ' Builds one self-closing outline line for a feed node. The feed URL comes from
        ' fncGetFeedURL, which is given the feed's database file name (node head text plus ".db")
        ' and its data folder. The display name is used as both text and title.
        Dim strFolder As String
        Dim strDB As String
        Dim strDir As String
        Dim strUrl As String
        Dim strOpml As String
        ' The name and the URL are escaped for the attributes; import decodes them again.
        Dim strName As String = fncNodeHead(nodNode.Text).Replace("&", "&amp;").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")

        'フォルダ名
        strFolder = fncGetParentFolder(nodNode)

        'TLのDBファイル名
        strDB = (fncNodeHead(nodNode.Text) & ".db")

        'フォルダパス
        strDir = (strDirData & "\" & strFolder).Trim("\")

        'TLのURL取得
        strUrl = fncGetFeedURL(strDB, strDir).Replace("&", "&amp;").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")

        'OPML文字列作成
        strOpml = ("<outline text=""" & strName & """" & _
                   " title=" & """" & strName & """" & _
                   " type=" & """" & "rss" & """" & _
                   " xmlUrl=" & """" & strUrl & """" & "/>" & vbCrLf)

        ' Each line ends with vbCrLf, so the caller can concatenate the lines directly.
        Return strOpml

    End Function

    ''' <summary>
    ''' These file-menu entries reuse the tree context-menu handlers and pass no sender or event
    ''' data.
    ''' </summary>
    Private Sub tsmenuSiteDel_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuSiteDel.Click
        'TreeView削除
        treeDel_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmenuRename_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuRename.Click
        '名前変更
        treeRename_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' The action only runs for feed nodes, which have an image index of 2 or less; a folder is
    ''' ignored.
    ''' </summary>
    Private Sub tsmenuOptimize_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuOptimize.Click
        'TLデータ最適化
        If TreeView.SelectedNode.ImageIndex <= 2 Then TreeOptimize_Click(Nothing, Nothing)

    End Sub

    Private Sub tsmenuProperty_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuProperty.Click

        'プロパティ表示
        If TreeView.SelectedNode.ImageIndex <= 2 Then treeProperty_Click(Nothing, Nothing)

    End Sub

    Private Sub tsmenuQuit_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuQuit.Click

        ' Shutdown order: flush the kidoku cache while dbConn is still open, dispose the
        ' connection, then delete sys.db and the .tmp files. File.Delete does not throw when
        ' sys.db is absent.
        Try

            '既読キャッシュ更新
            Call subFlushKidoku()

            'SQLite解放
            dbConn.Dispose()

            '一時ファイル削除
            System.IO.File.Delete("sys.db")
            'TLデータフォルダ内の一時ファイルを削除
            Call subDeleteFile(strDirBase & "\*.tmp")

            '強制表示にする
            Me.Visible = True
            '通常の表示に戻す
            If WindowState <> FormWindowState.Normal Then
                ' The window is made visible and returned to the normal state before SaveConfig
                ' runs.
                WindowState = FormWindowState.Normal
            End If

            'プレビューを戻す
            If SplitContainer2.Panel1Collapsed = True Then
                ' A collapsed preview panel is restored before the configuration is saved.
                Call subPreviewNormal()
            End If

            ' Pumping messages, waiting 200 ms, then pumping again lets the resize and layout
            ' changes above finish before SaveConfig.
            Call subDoEvents()
            System.Threading.Thread.Sleep(200)
            Call subDoEvents()

            '終了処理
            Call SaveConfig()
            ' Exit is reached only if every earlier step succeeded.
            Application.Exit()

        Catch ex As Exception
            ' Any exception still ends the application, but the remaining steps, including
            ' SaveConfig, are skipped.
            Application.Exit()
        End Try

    End Sub
#End Region

#Region "記事一覧"
    ''' <summary>
    ''' Column 10 of the current row supplies the URL, which is put into the address box and opened
    ''' through the same path as the toolbar's move button.
    ''' </summary>
    Private Sub tsmenuOpenItem_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuOpenItem.Click

        '選択行の記事を開く

        If DataGridView.RowCount > 0 Then
            'WEB
            txtWebUrl.Text = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(10).Value
            tsbtnWebMove_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Moves to the following row, or hands over to subNextSite with intGridKeyCount set to 1 when
    ''' no row qualifies.
    ''' </summary>
    Private Sub tsmenuNextItem_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuNextItem.Click

        Dim intGridRow As Integer

        '次の記事へ
        If DataGridView.RowCount = 0 Then

            Exit Sub

        Else

            intGridRow = DataGridView.CurrentRow.Index

            ' With Next_Item at 1, only the row right after the current one is checked, and it is
            ' selected only if its column 6 equals 1. On row 3 of 5, only row 4 is checked; if row
            ' 4 fails, the next site is taken even when row 5 would pass.
            If htConfig("Next_Item") = 1 Then

                If intGridRow < DataGridView.RowCount - 1 Then
                    If DataGridView.Rows(intGridRow + 1).Cells(6).Value = 1 Then
                        DataGridView.CurrentCell = DataGridView.Rows(intGridRow + 1).Cells(0)
                    Else
                        intGridKeyCount = 1
                        Call subNextSite()
                    End If
                Else
                    intGridKeyCount = 1
                    Call subNextSite()
                End If

            Else

                ' With Next_Item at 0, any following row is accepted; only the last row moves on
                ' to the next site.
                If intGridRow < DataGridView.RowCount - 1 Then
                    DataGridView.CurrentCell = DataGridView.Rows(intGridRow + 1).Cells(0)
                Else
                    intGridKeyCount = 1
                    Call subNextSite()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets Folder_Selection to 0 and unchecks the other choice. The chosen item is shown as
    ''' Indeterminate, and the toolbar button takes image 5.
    ''' </summary>
    Sub tsmenuFolderMidoku_Click(sender As Object, e As System.EventArgs) Handles tsmenuFolderMidoku.Click

        'フォルダ選択：未読表示
        htConfig("Folder_Selection") = 0
        tsmenuFolderMidoku.Checked = True
        tsmenuFolderMark.Checked = False
        tsmenuFolderMidoku.CheckState = CheckState.Indeterminate
        tsbtnFolderSel.Image = ImageList_Menu.Images(5)
        tsbtnFolderSel.ToolTipText = "フォルダ選択：未読表示"

    End Sub
    ''' <summary>
    ''' The mirror of the handler above: Folder_Selection becomes 1 and the toolbar button takes
    ''' image 6.
    ''' </summary>
    Sub tsmenuFolderMark_Click(sender As Object, e As System.EventArgs) Handles tsmenuFolderMark.Click

        'フォルダ選択：未読＋マーク表示
        htConfig("Folder_Selection") = 1
        tsmenuFolderMidoku.Checked = False
        tsmenuFolderMark.Checked = True
        tsmenuFolderMark.CheckState = CheckState.Indeterminate
        tsbtnFolderSel.Image = ImageList_Menu.Images(6)
        tsbtnFolderSel.ToolTipText = "フォルダ選択：未読＋マーク表示"

    End Sub

    ''' <summary>
    ''' Sets Next_Item to 0, which tsmenuNextItem_Click reads; the toolbar button takes image 1.
    ''' </summary>
    Sub tsmenuNextSelRow_Click(sender As Object, e As System.EventArgs) Handles tsmenuNextSelRow.Click

        '次の記事選択 ＞ 既読/未読記事
        htConfig("Next_Item") = 0
        tsmenuNextSelRow.Checked = True
        tsmenuNextSelUnread.Checked = False
        tsmenuNextSelRow.CheckState = CheckState.Indeterminate
        tsbtnNextSel.Image = ImageList_Menu.Images(1)
        tsbtnNextSel.ToolTipText = "次の記事選択：既読/未読記事"

    End Sub
    ''' <summary>
    ''' Sets Next_Item to 1, the unread-only mode in tsmenuNextItem_Click; the toolbar button takes
    ''' image 2.
    ''' </summary>
    Sub tsmenuNextSelUnread_Click(sender As Object, e As System.EventArgs) Handles tsmenuNextSelUnread.Click

        '次の記事選択：未読記事のみ
        htConfig("Next_Item") = 1
        tsmenuNextSelRow.Checked = False
        tsmenuNextSelUnread.Checked = True
        tsmenuNextSelUnread.CheckState = CheckState.Indeterminate
        tsbtnNextSel.Image = ImageList_Menu.Images(2)
        tsbtnNextSel.ToolTipText = "次の記事選択：未読記事"

    End Sub

    ''' <summary>
    ''' Forward to the grid's context-menu handlers with Nothing arguments.
    ''' </summary>
    Private Sub tsmenuMidoku_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMidoku.Click
        '未読化
        gridMidoku_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmenuKidoku_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuKidoku.Click
        '既読化
        gridKidoku_Click(Nothing, Nothing)
    End Sub
    Private Sub tsmenuKidokuAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuKidokuAll.Click
        '一覧表示以外を既読表示
        treeAllKidoku_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Each entry passes its mark number, 1 to 5, to subGridMark; 0 is used below to clear the
    ''' mark.
    ''' </summary>
    Private Sub tsmenuMarkOn1_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMarkOn1.Click
        'マーク（１）設定
        subGridMark(1)
    End Sub

    Private Sub tsmenuMarkOn2_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMarkOn2.Click
        'マーク（２）設定
        subGridMark(2)
    End Sub

    Private Sub tsmenuMarkOn3_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMarkOn3.Click
        'マーク（３）設定
        subGridMark(3)
    End Sub

    Private Sub tsmenuMarkOn4_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMarkOn4.Click
        'マーク（４）設定
        subGridMark(4)
    End Sub
    Private Sub tsmenuMarkOn5_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMarkOn5.Click
        'マーク（５）設定
        subGridMark(5)
    End Sub


    Private Sub tsmenuMarkOff_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMarkOff.Click

        'マーク（０）　マーク解除
        subGridMark(0)

    End Sub

    ''' <summary>
    ''' Forward to the grid's context-menu handlers.
    ''' </summary>
    Private Sub tsmenuUrlCopy_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuUrlCopy.Click

        'コピーURL
        gridUrlCopy_Click(Nothing, Nothing)

    End Sub

    Private Sub tsmenuMemo_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuMemo.Click

        'メモ
        gridMemo_Click(Nothing, Nothing)

    End Sub

    Private Sub tsmenuItemDel_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuItemDel.Click

        '記事削除
        gridDel_Click(Nothing, Nothing)

    End Sub


#End Region

#Region "設定メニュー"
    ''' <summary>
    ''' Shown as a modal dialog, so the main window waits until the options form closes.
    ''' </summary>
    Private Sub tsmenuOption_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuOption.Click

        '各種設定
        Dim frmOption As New FormOption

        frmOption.ShowDialog()

    End Sub


#End Region

#Region "ヘルプメニュー"
    ''' <summary>
    ''' Shown modeless, with a new form on every click, so several copies can be open at once.
    ''' </summary>
    Private Sub tsmenuVerInfo_Click(sender As System.Object, e As System.EventArgs) Handles tsmenuVerInfo.Click

        'バージョン情報
        Dim frmAbout As New FormAboutBox
        frmAbout.Show()

    End Sub


#End Region

#Region "ツールバー"

    ''' <summary>
    ''' The toolbar buttons reuse the menu handlers with Nothing arguments.
    ''' </summary>
    Private Sub tsbtnFind_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnFind.Click
        '検索
        tsmenuFind_Click(Nothing, Nothing)
    End Sub
    Private Sub tsbtnExtract_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnExtract.Click
        '抽出
        tsmenuExtract_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnCut_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnCut.Click
        '切り取り
        tsmenuCut_Click(Nothing, Nothing)
    End Sub
    Private Sub tsbtnCopy_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnCopy.Click
        'コピー
        tsmenuCopy_Click(Nothing, Nothing)
    End Sub
    Private Sub tsbtnPaste_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnPaste.Click
        '貼り付け
        tsmenuPaste_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Unlike the menu entry, this button checks for rows before calling the grid delete handler.
    ''' </summary>
    Private Sub tsbtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnDelete.Click

        '削除

        If DataGridView.RowCount > 0 Then
            '記事削除
            gridDel_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub tsbtnProperty_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnProperty.Click
        'プロパティ
        If TreeView.SelectedNode.ImageIndex <= 2 Then treeProperty_Click(Nothing, Nothing)

    End Sub

    Private Sub tsbtnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnUpdate.Click
        '最新の情報に更新
        treeUpdate_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnUpdAll_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnUpdAll.Click
        '全て更新
        treeAllUpdate_Click(Nothing, Nothing)
    End Sub

    Private Sub tsbtnKidoku_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnKidoku.Click
        '全て既読
        treeAllKidoku_Click(Nothing, Nothing)
    End Sub


    Private Sub tsbtnMax_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnMax.Click
        'フル表示
        tsmenuMaximum_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Works as a toggle. From 0 it switches to 1 only when a path is set and the file exists; from
    ''' 1, or when the check fails, it always goes back to 0.
    ''' </summary>
    Private Sub tsbtnExtBrowser_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnExtBrowser.Click

        '記事一覧で記事クリック時の表示先
        If htConfig("ExtBrowser") = 0 And htConfig("ExtBrowser_Path") <> "" And System.IO.File.Exists(htConfig("ExtBrowser_Path")) = True Then
            'ユーザー指定
            Call subExternalBrowser(1)
        Else
            'Internet Explorerに戻す
            Call subExternalBrowser(0)
        End If

    End Sub


    Private Sub tsbtnOption_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnOption.Click
        'オプション
        tsmenuOption_Click(Nothing, Nothing)
    End Sub

    '記事一覧の自動スクロール
    Private Sub tsbtnAutoScroll_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnAutoScroll.Click

        ' Each button flips its htConfig value through the setter, which also updates the image
        ' and the tooltip.
        If htConfig("Auto_Scroll") = 1 Then
            '記事一欄の自動スクロール：オフ
            Call subAutoScroll(0)
        Else
            '記事一欄の自動スクロール：オン
            Call subAutoScroll(1)
        End If

    End Sub

    '記事選択時にページを開く
    Private Sub tsbtnSelectOpen_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnSelectOpen.Click

        ' Any value other than 1 is treated as off, so the click turns the feature on.
        If htConfig("Select_Open") = 1 Then
            '記事一欄選択時にページを開く：オフ
            Call subSelectOpen(0)
        Else
            '記事一欄選択時にページを開く：オン
            Call subSelectOpen(1)
        End If

    End Sub


    ''' <summary>
    ''' Cycles Folder_Selection between 0 and 1 through the menu handlers. Any other stored value
    ''' leaves the setting unchanged.
    ''' </summary>
    Private Sub tsbtnFolderSelection_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnFolderSel.Click
        Dim varIcon As Object = htConfig("Folder_Selection")
        If varIcon = 0 Then
            '未読＋マーク
            Call tsmenuFolderMark_Click(Nothing, Nothing)
        ElseIf varIcon = 1 Then
            '未読表示
            Call tsmenuFolderMidoku_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Cycles Next_Item the same way; values other than 0 or 1 do nothing.
    ''' </summary>
    Private Sub tsbtnNextSel_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnNextSel.Click
        Dim varIcon As Object = htConfig("Next_Item")
        If varIcon = 0 Then
            '次の記事 ＞ 未読記事のみ
            Call tsmenuNextSelUnread_Click(Nothing, Nothing)
        ElseIf varIcon = 1 Then
            '次の記事 ＞ 既読/未読記事
            Call tsmenuNextSelRow_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub tsbtnOpenItem_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnOpenItem.Click
        '記事を開く
        tsmenuOpenItem_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Stores ExtBrowser and sets both browser buttons' images, 4 and 10 or 3 and 9.
    ''' </summary>
    Sub subExternalBrowser(ByVal intFlag As Integer)

        ' A request for 1 with an empty path falls back to 0, so ExtBrowser is 1 only while a path
        ' is set.
        If intFlag = 1 And htConfig("ExtBrowser_Path") <> "" Then
            'ユーザー指定
            htConfig("ExtBrowser") = 1
            tsbtnExtBrowser.Image = ImageList_Menu.Images(4)
            tsbtnOpenExtBrowser.Image = ImageList_Menu.Images(10)
            tsbtnExtBrowser.ToolTipText = "外部ブラウザ：ユーザ指定"
        Else
            'Internet Explorer
            htConfig("ExtBrowser") = 0
            tsbtnExtBrowser.Image = ImageList_Menu.Images(3)
            tsbtnOpenExtBrowser.Image = ImageList_Menu.Images(9)
            tsbtnExtBrowser.ToolTipText = "外部ブラウザ：Internet Explorer"
        End If

    End Sub

    ''' <summary>
    ''' Any flag other than 1 stores 0 and shows image 7.
    ''' </summary>
    Sub subAutoScroll(ByVal intFlag As Integer)

        If intFlag = 1 Then
            '記事一覧の自動スクロール：オン
            htConfig("Auto_Scroll") = 1
            tsbtnAutoScroll.Image = ImageList_Menu.Images(8)
            tsbtnAutoScroll.ToolTipText = "記事一覧の自動スクロール：オン"
        Else
            '記事一覧の自動スクロール：オフ
            htConfig("Auto_Scroll") = 0
            tsbtnAutoScroll.Image = ImageList_Menu.Images(7)
            tsbtnAutoScroll.ToolTipText = "記事一覧の自動スクロール：オフ"
        End If

    End Sub

    ''' <summary>
    ''' Any flag other than 1 stores 0 and shows image 11.
    ''' </summary>
    Sub subSelectOpen(ByVal intFlag As Integer)

        If intFlag = 1 Then
            '記事選択時にページを開く：オン
            htConfig("Select_Open") = 1
            tsbtnSelectOpen.Image = ImageList_Menu.Images(12)
            tsbtnSelectOpen.ToolTipText = "記事選択時にページを開く：オン"
        Else
            '記事選択時にページを開く：オフ
            htConfig("Select_Open") = 0
            tsbtnSelectOpen.Image = ImageList_Menu.Images(11)
            tsbtnSelectOpen.ToolTipText = "記事選択時にページを開く：オフ"
        End If

    End Sub

    ''' <summary>
    ''' No Handles clause ties this method to a control. It always sets intScale to 1 before
    ''' building the script.
    ''' </summary>
    Private Sub BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        intScale = 1

        Dim objWebBrowser As WebBrowser
        Dim ex As Exception

        'BrowserControl Zoom機能

        Try

            ' Every control on the selected tab is taken as a WebBrowser. A failure inside the
            ' loop goes to the error message.
            For Each objWebBrowser In TabControl.SelectedTab.Controls
                ' The javascript: URL sets the body's CSS zoom to intScale. %7B and %7D are the
                ' URL-encoded braces of the function body.
                objWebBrowser.Navigate("javascript:(function()%7Bvar objZoom=document.getElementsByTagName('body')[0].style.zoom=" & intScale.ToString & "; %7D)()")
            Next

        Catch ex

            Call subErrorMessage("FormMain/BToolStripMenuItem_Click", ex)

        End Try

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' A left click shows the window when it is hidden, or on the first click (intNotifyClickFlag =
    ''' 0); otherwise it records the window state and hides.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Me.Visible = False Or intNotifyClickFlag = 0 Then
                intNotifyClickFlag = 1
                Me.ShowInTaskbar = True
                Me.Visible = True
                Me.Activate()
                ' A minimized window is restored from strPrevWinState. An empty or "Minimized"
                ' value falls to Case Else and maximizes, so hiding while minimized comes back
                ' maximized.
                If WindowState = FormWindowState.Minimized Then
                    Select Case strPrevWinState
                        Case "Normal"
                            WindowState = FormWindowState.Normal
                        Case "Maximized"
                            WindowState = FormWindowState.Maximized
                        Case Else
                            WindowState = FormWindowState.Maximized
                    End Select
                End If
                strPrevWinState = ""
            Else
                ' The state is saved as its enum name ("Normal", "Maximized", "Minimized") for the
                ' Select Case above to read back.
                strPrevWinState = WindowState.ToString
                Me.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Toggles visibility only; unlike the icon click, it leaves ShowInTaskbar and strPrevWinState
    ''' alone.
    ''' </summary>
    Private Sub trayShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayShow.Click

        If Me.Visible = True Then
            Me.Visible = False
        Else
            Me.Visible = True
            Me.Activate()
        End If

    End Sub
    Private Sub trayQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayQuit.Click
        '終了
        Call tsmenuQuit_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Does nothing while Timer_Upd is enabled; otherwise it calls subNotifyIcon(1) before starting
    ''' subAllUpdate.
    ''' </summary>
    Private Sub Timer_AutoUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_AutoUpdate.Tick
        If Timer_Upd.Enabled = True Then
            Exit Sub
        End If
        Call subNotifyIcon(1)
        Call subAllUpdate()
    End Sub

    ''' <summary>
    ''' With Task_Tray at 1, minimizing hides the window, and the tray icon click brings it back.
    ''' </summary>
    Private Sub FormMain_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged

        If htConfig("Task_Tray") = 1 And WindowState = FormWindowState.Minimized Then
            Me.Visible = False
        End If

    End Sub

#End Region

#Region "検索ボックス"


    ''' <summary>
    ''' Character 13 is the carriage return that the Enter key produces, so Enter runs the search.
    ''' </summary>
    Private Sub tstxtKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tstxtKeyword.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Call tsbtnSearch_Click(Nothing, Nothing)
        End If
    End Sub


#Region "検索エンジン選択メニュー"
    ''' <summary>
    ''' intSelEngine holds the engine number 0 to 3, while the image indexes are 0, 1, 3 and 4, so
    ''' the two don't match from Amazon on.
    ''' </summary>
    Private Sub tsmenuGoogle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmenuGoogle.Click
        intSelEngine = 0
        tsbtnEngine.Image = ImageList_Engine.Images(0)
        tsbtnEngine.ToolTipText = "Googleで検索"
    End Sub
    Private Sub tsmenuYahoo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmenuYahoo.Click
        intSelEngine = 1
        tsbtnEngine.Image = ImageList_Engine.Images(1)
        tsbtnEngine.ToolTipText = "Yahoo!で検索"
    End Sub
    Private Sub tsmenuAmazon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmenuAmazon.Click
        intSelEngine = 2
        tsbtnEngine.Image = ImageList_Engine.Images(3)
        tsbtnEngine.ToolTipText = "Amazonで検索"
    End Sub
    Private Sub tsmenuRakuten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmenuRakuten.Click
        intSelEngine = 3
        tsbtnEngine.Image = ImageList_Engine.Images(4)
        tsbtnEngine.ToolTipText = "楽天で検索"
    End Sub

#End Region


#End Region


End Class
