' Runs the toolbar search, sets which menu items are enabled each time a top-level menu drops
' down, handles the phone-layout menu commands, reads settings from the ad browser's page, feeds
' queued HTML and MHT saves to background threads, and sorts and paints the grid. Each drop-down
' handler first enables all of its items and then disables the ones ruled out by the selected tree
' node, the grid's row count, the focused control or the toolbar button states. Because of that,
' nothing carries over from an earlier opening. Several handlers call other handlers directly with
' Nothing for sender and arguments, so those targets must not read them. The ad page sets
' strAdsHost, and the search URLs for engines 2 and 3 are built on that host.
Option Explicit On

Imports System.IO.Compression
Imports System.Web
Imports System.Math
Imports System.Threading
Imports System.Net.Sockets
Imports System.Web.HttpUtility
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Globalization.CultureInfo
Imports System.Data.SQLite

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "ツールバー検索ボタン"
    ''' <summary>
    ''' Builds a query URL from intSelEngine and the keyword box, then points every browser on the
    ''' selected tab at it. Any engine value other than 0 to 3 leaves strSearchURL at its initial
    ''' value.
    ''' </summary>
    Private Sub tsbtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSearch.Click
        Dim strSearchURL As String = ""

        Select Case intSelEngine
            Case 0
                strSearchURL = "http://www.google.co.jp/search?hl=ja&q=" & fncConv("utf8", tstxtKeyword.Text)
            Case 1
                strSearchURL = "http://search.yahoo.co.jp/search?ei=UTF-8&p=" & fncConv("utf8", tstxtKeyword.Text)
            ' Engines 2 and 3 use the same URL and differ only in the site parameter. The keyword
            ' goes through fncConv with "utf8", and the configured country, language and app key
            ' are appended.
            Case 2
                strSearchURL = "http://" & strAdsHost & "/search.html?country=" & strCountry & "&language=" & strLanguage & "&site=" & "amazon" & "&keyword=" & fncConv("utf8", tstxtKeyword.Text) & "&appkey=" & strAppKey
                ' The page-1 variant is sent to subSearchPreAccess first, then the UI thread
                ' sleeps 100 ms before the real navigation starts.
                Call subSearchPreAccess(strSearchURL + "&p=1")
                Thread.Sleep(100)
            Case 3
                strSearchURL = "http://" & strAdsHost & "/search.html?country=" & strCountry & "&language=" & strLanguage & "&site=" & "rakuten" & "&keyword=" & fncConv("utf8", tstxtKeyword.Text) & "&appkey=" & strAppKey
                Call subSearchPreAccess(strSearchURL + "&p=1")
                Thread.Sleep(100)
        End Select

        Try
            Dim ctl As WebBrowser
            ' The loop variable is typed WebBrowser, so every control on the selected tab has to
            ' be one. A control of any other type fails the cast, and that failure is caught and
            ' reported through subErrorMessage.
            For Each ctl In TabControl.SelectedTab.Controls
                ctl.Navigate(strSearchURL)
            Next

        Catch ex As Exception
            Call subErrorMessage("FormMain/tsbtnSearch_Click", ex)
        End Try

    End Sub
#End Region

#Region "プルダウンメニュー表示"
    ''' <summary>
    ''' Assumes a tree node is selected, because SelectedNode is read with no Nothing check.
    ''' </summary>
    Private Sub tsmenuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuFile.DropDownOpening

        tsmenuShinkiFeed.Enabled = True         '新規追加
        tsmenuShinkiFeed.Enabled = True         '新規フィード登録
        tsmenuFolder.Enabled = True             '新規フォルダ作成
        tsmenuImport.Enabled = True             'インポート
        tsmenuExport.Enabled = True             'エクスポート
        tsmenuSiteDel.Enabled = True            'フィード削除
        tsmenuRename.Enabled = True             '名前の変更
        tsmenuOptimize.Enabled = True           'リンク切れデータ削除
        tsmenuProperty.Enabled = True           'プロパティ
        tsmenuQuit.Enabled = True               '終了　×

        ' ImageIndex 3 and above turns off delete, rename, dead-link cleanup and properties.
        If TreeView.SelectedNode.ImageIndex >= 3 Then
            tsmenuSiteDel.Enabled = False       'フィード削除
            tsmenuRename.Enabled = False        '名前の変更
            tsmenuOptimize.Enabled = False      'リンク切れ
            tsmenuProperty.Enabled = False      'プロパティ
        End If

        ' Folder creation is turned off in two cases. With ImageIndex 4 at Level 1, the first
        ' branch disables it. With ImageIndex 1 at Level 2, the second branch does. With
        ' ImageIndex 1 at Level 1, it stays enabled.
        If (TreeView.SelectedNode.ImageIndex >= 3) And (TreeView.SelectedNode.Level = 1) Then
            tsmenuFolder.Enabled = False    'フォルダ作成
        Else
            If (TreeView.SelectedNode.ImageIndex <= 2) And (TreeView.SelectedNode.Level = 2) Then
                tsmenuFolder.Enabled = False    'フォルダ作成
            End If
        End If

    End Sub
    ''' <summary>
    ''' Find and Extract are always left enabled. The two blocks below decide the clipboard items
    ''' and Select All separately.
    ''' </summary>
    Private Sub tsmenuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuEdit.DropDownOpening

        tsmenuFind.Enabled = True           '検索　○
        tsmenuExtract.Enabled = True        '抽出　○
        tsmenuCut.Enabled = True            '切り取り　×
        tsmenuCopy.Enabled = True           'コピー　○
        tsmenuPaste.Enabled = True          '貼り付け　×
        tsmenuSelectAll.Enabled = True      'すべて選択　×

        ' Cut, Copy and Paste stay enabled only while the URL box, the keyword box or a browser on
        ' the selected tab has focus. The empty Then branches stand for "keep enabled".
        If txtWebUrl.Focused Then
        Else
            If tstxtKeyword.Focused Then
            Else
                Dim intFlag As Integer = 0
                Dim ctlWebBrowser As WebBrowser
                For Each ctlWebBrowser In TabControl.SelectedTab.Controls
                    If ctlWebBrowser.Focused = True Then
                        intFlag = 1
                    End If
                Next
                If intFlag = 0 Then
                    tsmenuCut.Enabled = False           '切り取り
                    tsmenuCopy.Enabled = False          'コピー
                    tsmenuPaste.Enabled = False         '貼り付け
                End If
            End If
        End If

        ' Select All follows the same rule, but a focused DataGridView also keeps it enabled.
        If txtWebUrl.Focused Then
        Else
            If tstxtKeyword.Focused Then
            Else
                If DataGridView.Focused Then
                Else
                    Dim intFlag As Integer = 0
                    Dim ctlWebBrowser As WebBrowser
                    For Each ctlWebBrowser In TabControl.SelectedTab.Controls
                        If ctlWebBrowser.Focused = True Then
                            intFlag = 1
                        End If
                    Next
                    If intFlag = 0 Then
                        tsmenuSelectAll.Enabled = False     'すべて選択
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only re-enables the three items, so they can never end up disabled when this menu opens.
    ''' </summary>
    Private Sub tsmenuView_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuView.DropDownOpening

        tsmenuMaximum.Enabled = True        '最大化　×
        tsmenuUpdate.Enabled = True         '更新　×
        tsmenuUpdAll.Enabled = True         'すべて更新　×

    End Sub
    Private Sub tsmenuMessage_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuMessage.DropDownOpening

        '全般
        tsmenuOpenItem.Enabled = True       '開く ○
        tsmenuNextItem.Enabled = True       '次の未読記事
        '未読
        tsmenuFolderMidoku.Enabled = True   'フォルダーの未読
        tsmenuFolderMark.Enabled = True     'フォルダーの印付き
        tsmenuNextSelRow.Enabled = True     '次の選択レコード
        tsmenuNextSelUnread.Enabled = True  '次の未読選択レコード
        tsmenuMidoku.Enabled = True         '未読 ○
        tsmenuKidoku.Enabled = True         '既読
        tsmenuKidokuAll.Enabled = True      '一括既読
        'マーク
        tsmenuMarkOn1.Enabled = True        '●
        tsmenuMarkOn2.Enabled = True        '▲
        tsmenuMarkOn3.Enabled = True        '■
        tsmenuMarkOn4.Enabled = True        '◆
        tsmenuMarkOn5.Enabled = True        '★
        tsmenuMarkOff.Enabled = True        'なし　○
        'その他
        tsmenuUrlCopy.Enabled = True        'アドレスコピー-個別
        tsmenuMemo.Enabled = True           '備忘録
        tsmenuItemDel.Enabled = True        '削除

        ' With an empty grid, every item that acts on a row is disabled. Next unread, the folder
        ' filters and next-selected-record stay enabled.
        If DataGridView.RowCount = 0 Then
            tsmenuOpenItem.Enabled = False      '開く
            tsmenuMidoku.Enabled = False         '未読
            tsmenuKidoku.Enabled = False         '既読
            tsmenuKidokuAll.Enabled = False     '一括既読
            'マーク
            tsmenuMarkOn1.Enabled = False       '●
            tsmenuMarkOn2.Enabled = False       '▲
            tsmenuMarkOn3.Enabled = False       '■
            tsmenuMarkOn4.Enabled = False       '◆
            tsmenuMarkOn5.Enabled = False       '★
            tsmenuMarkOff.Enabled = False       'なし　○
            'その他
            tsmenuUrlCopy.Enabled = False       'アドレスコピー-個別
            tsmenuMemo.Enabled = False          '備忘録
            tsmenuItemDel.Enabled = False       '削除
        End If

        ' Mark-all-read is unavailable when the root node (Level 0) is selected.
        If TreeView.SelectedNode.Level = 0 Then
            tsmenuKidokuAll.Enabled = False     '一括既読
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the toolbar. Back, Forward and Stop start disabled and are enabled only when their
    ''' toolbar buttons are.
    ''' </summary>
    Private Sub tsmenuBrowser_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuBrowser.DropDownOpening

        tsmenuWebHome.Enabled = True        'ホーム　o
        tsmenuWebGoBack.Enabled = False     '戻る　o ボタンを外部参照
        tsmenuWebGoFwd.Enabled = False      '進む　o　ボタンを外部参照
        tsmenuWebStop.Enabled = False       '中止　o　ボタンを外部参照
        tsmenuWebReload.Enabled = True      '再読み込み　o
        tsmenuWebZoomIn.Enabled = True      '拡大　o
        tsmenuWebZoomOut.Enabled = True     '縮小　o
        tsmenuWebZoom100.Enabled = True     '標準の大きさ

        ' An enabled toolbar Stop button is taken as a load in progress. Stop is offered, and Home
        ' and Reload are withheld until it ends.
        If tsbtnWebStop.Enabled = True Then
            tsmenuWebHome.Enabled = False
            tsmenuWebStop.Enabled = True
            tsmenuWebReload.Enabled = False
        End If
        If tsbtnWebGoBack.Enabled = True Then
            tsmenuWebGoBack.Enabled = True
        End If
        If tsbtnWebGoFwd.Enabled = True Then
            tsmenuWebGoFwd.Enabled = True
        End If
    End Sub
    Private Sub tsmenuTool_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuTool.DropDownOpening

    End Sub
#End Region

#Region "スマートフォン用：メニュー"
    Private Sub tsmenuSPZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmenuSPZoomIn.Click
        ' Passes Nothing for both arguments to the browser menu's zoom handlers.
        Call tsmenuWebZoomIn_Click(Nothing, Nothing)
    End Sub
    Private Sub tsmenuSPZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmenuSPZoomOut.Click
        Call tsmenuWebZoomOut_Click(Nothing, Nothing)
    End Sub
    Private Sub tsmenuSPPageUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmenuSPPageUp.Click
        ' SendKeys delivers the key to whichever control currently has focus.
        SendKeys.Send("{PGUP}")
    End Sub
    Private Sub tsmenuSPPageDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmenuSPPageDown.Click
        ' In SPMode 1, when intDummyKeySendFlag is set, one PGUP is queued ahead of the PGDN and
        ' the flag is cleared. Later presses therefore send only PGDN until something sets the
        ' flag again.
        If htConfig("SPMode") = 1 And intDummyKeySendFlag = 1 Then
            SendKeys.Send("{PGUP}")
            intDummyKeySendFlag = 0
        End If
        SendKeys.Send("{PGDN}")
    End Sub
#End Region

#Region "広告システム"
    ''' <summary>
    ''' Reads settings from a comment in the ad page's body and, when intActiveFlag is 1, hands
    ''' focus back to the browsers on the selected tab.
    ''' </summary>
    Private Sub webAds_DocumentCompleted(ByVal sender As System.Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles webAds.DocumentCompleted

        Dim strHtml As String = webAds.Document.Body.InnerHtml
        Dim strParam As String = ""
        Dim ctlWebBrowser As WebBrowser

        If strHtml.Contains("<!-- param ") Then
            ' The text between the param marker and the closing comment marker goes through
            ' fncTextDecode. An empty result leaves all ad settings unchanged.
            strParam = fncTextDecode(fncGetElement(strHtml, "<!-- param ", " -->", 0))
            If strParam <> "" Then
                strArrAdsCtg = Nothing
                ' The decoded text must have at least three space-separated fields, or indexing
                ' throws; no Try wraps this handler. For "h 30 a/b", the host becomes "h", the
                ' interval 30 and the categories {"a","b"}, and the pointer restarts at the first
                ' category.
                Dim strArrParam() As String = strParam.Split(Chr(32))
                strAdsHost = strArrParam(0)
                ' Val gives 0 for a non-numeric field, so a bad interval becomes 0 rather than an
                ' error.
                intAdsInterval = Val(strArrParam(1))
                strArrAdsCtg = strArrParam(2).Split("/")
                intAdsCtgPointer = 0
            End If
        End If

        ' Focus goes back to each browser in the selected tab. Focus() is called once, as a
        ' browser that cannot take focus never reports Focused.
        If intActiveFlag = 1 Then
            For Each ctlWebBrowser In TabControl.SelectedTab.Controls
                If Not ctlWebBrowser.Focused Then
                    ctlWebBrowser.Focus()
                End If
            Next
        End If

    End Sub
    Private Sub TimerAds_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAds.Tick
    End Sub
#End Region

#Region "スレッドタイマー"
    ''' <summary>
    ''' Starts at most one background save per tick, and only when no entry is marked "/doing".
    ''' </summary>
    Private Sub TimerThread_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerThread.Tick

        Dim strItemId As String

        Dim intContDoing As Integer = 0
        Dim intContWait As Integer = 0

        ' intTimerThreadFlag stops a tick from running while another is still inside this handler.
        ' Every exit path below resets it; a missed reset would block all later ticks.
        If intTimerThreadFlag = 1 Then Exit Sub
        intTimerThreadFlag = 1

        ' Counts entries across both tables. "/doing" counts as in progress, "/done" as finished,
        ' and any other value as waiting.
        For Each strItemId In htSaveHtml.Keys
            If htSaveHtml(strItemId).ToString = "/doing" Then
                intContDoing += 1
            End If
            If htSaveHtml(strItemId).ToString <> "/doing" And htSaveHtml(strItemId).ToString <> "/done" Then
                intContWait += 1
            End If
        Next
        For Each strItemId In htSaveMht.Keys
            If htSaveMht(strItemId).ToString = "/doing" Then
                intContDoing += 1
            End If
            If htSaveMht(strItemId).ToString <> "/doing" And htSaveMht(strItemId).ToString <> "/done" Then
                intContWait += 1
            End If
        Next
        ' When both counts are zero, both tables are cleared and the timer stops itself. This
        ' covers empty tables and tables holding only "/done".
        If intContDoing = 0 And intContWait = 0 Then
            htSaveHtml.Clear()
            htSaveMht.Clear()
            TimerThread.Enabled = False
            intTimerThreadFlag = 0
            Exit Sub
        End If
        ' With nothing in progress, the first waiting HTML entry found starts subBackgroundHtml.
        ' MHT saves start only when no HTML entry is waiting. Example: HTML {"/done"} and MHT
        ' {"/doing", other} gives doing 1 and wait 1, so the tick starts nothing.
        If intContDoing = 0 And intContWait > 0 Then
            For Each strItemId In htSaveHtml.Keys
                If htSaveHtml(strItemId).ToString <> "/doing" And htSaveHtml(strItemId).ToString <> "/done" Then
                    tslblStatus.Text = "HTMLファイルを保存中..."
                    StatusStrip1.Refresh()
                    Dim myThread As New System.Threading.Thread(AddressOf subBackgroundHtml)
                    myThread.Start()
                    intTimerThreadFlag = 0
                    Exit Sub
                End If
            Next
            For Each strItemId In htSaveMht.Keys
                If htSaveMht(strItemId).ToString <> "/doing" And htSaveMht(strItemId).ToString <> "/done" Then
                    tslblStatus.Text = "MHTファイルを保存中..."
                    StatusStrip1.Refresh()
                    Dim myThread As New System.Threading.Thread(AddressOf subBackgroundMht)
                    myThread.Start()
                    intTimerThreadFlag = 0
                    Exit Sub
                End If
            Next
        End If

        intTimerThreadFlag = 0

    End Sub
#End Region


    Private Sub tsmenuMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuMessage.Click

    End Sub

    Private Sub tsmenuView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuView.Click

    End Sub

#Region "データグリッド"
    ''' <summary>
    ''' A RowIndex of -1 means the header itself was clicked. Column 0 reloads the list through
    ''' TreeView_AfterSelect and then sorts by column 18 descending. Column 1 sorts by column 19
    ''' descending without reloading.
    ''' </summary>
    Private Sub DataGridView_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView.ColumnHeaderMouseClick
        If e.ColumnIndex = 0 And e.RowIndex = -1 Then
            Call TreeView_AfterSelect(Nothing, Nothing)
            DataGridView.Sort(DataGridView.Columns(18), ListSortDirection.Descending)
        End If
        If e.ColumnIndex = 1 And e.RowIndex = -1 Then
            DataGridView.Sort(DataGridView.Columns(19), ListSortDirection.Descending)
        End If
    End Sub
    Private Sub DataGridView_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        Call tsmenuOpenItem_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Paints the two image columns from the flag columns in the same row. For the read image, it
    ''' also sets the row font at the configured Grid_Font_Size.
    ''' </summary>
    Private Sub DataGridView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView.CellFormatting
        If DataGridView.RowCount > 0 Then
            Dim dgv As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)
            If dgv.Columns(e.ColumnIndex).Name = "colImageRead" AndAlso e.RowIndex >= 0 Then
                ' A read flag of 0 gives a regular font and image 0, and 1 gives bold and image 1.
                ' Any other value leaves the cell as it is. CInt throws on a non-numeric flag.
                Select Case CInt(dgv("colReadFlag", e.RowIndex).Value)
                    Case 0
                        DataGridView.Rows(e.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font(DataGridView.Rows(e.RowIndex).DefaultCellStyle.Font.FontFamily, CSng(htConfig("Grid_Font_Size")), FontStyle.Regular)
                        e.Value = ImageList_Grid.Images(0)
                        e.FormattingApplied = True
                    Case 1
                        DataGridView.Rows(e.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font(DataGridView.Rows(e.RowIndex).DefaultCellStyle.Font.FontFamily, CSng(htConfig("Grid_Font_Size")), FontStyle.Bold)
                        e.Value = ImageList_Grid.Images(1)
                        e.FormattingApplied = True
                End Select
            End If
            If dgv.Columns(e.ColumnIndex).Name = "colImageMark" AndAlso e.RowIndex >= 0 Then
                ' A mark flag from 0 to 5 maps to image index flag + 2, so a flag of 3 shows image
                ' 5. Values outside that range leave the cell unformatted.
                Select Case CInt(dgv("colMarkFlag", e.RowIndex).Value)
                    Case 0
                        e.Value = ImageList_Grid.Images(2)
                        e.FormattingApplied = True
                    Case 1
                        e.Value = ImageList_Grid.Images(3)
                        e.FormattingApplied = True
                    Case 2
                        e.Value = ImageList_Grid.Images(4)
                        e.FormattingApplied = True
                    Case 3
                        e.Value = ImageList_Grid.Images(5)
                        e.FormattingApplied = True
                    Case 4
                        e.Value = ImageList_Grid.Images(6)
                        e.FormattingApplied = True
                    Case 5
                        e.Value = ImageList_Grid.Images(7)
                        e.FormattingApplied = True
                End Select
            End If
        End If
    End Sub
    Private Sub DataGridView_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellLeave
        ' Resets the current row to a regular font whatever its read flag is. The bold font
        ' returns only when CellFormatting next formats that row's read image cell.
        DataGridView.Rows(DataGridView.CurrentRow.Index).DefaultCellStyle.Font = New System.Drawing.Font(DataGridView.Rows(DataGridView.CurrentRow.Index).DefaultCellStyle.Font.FontFamily, CSng(htConfig("Grid_Font_Size")), FontStyle.Regular)
    End Sub
#End Region
End Class
