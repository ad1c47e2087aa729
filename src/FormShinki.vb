' Creates a new feed subscription database in the folder implied by FormMain's selected node, then
' adds it to the tree. Load pre-fills the URL from clipboard text. OK creates a placeholder New.db
' and downloads the feed, retrying in the detected encoding. It then writes the site info, renames
' the file and indexes it. An empty download deletes the placeholder and jumps to the shared
' cleanup, which re-enables controls, closes the dialog and triggers FormMain's tree update on
' both paths.
Option Explicit On

Public Class FormShinki


    '//****************************************************************************************
    '///<summary>
    '///フォームロード時の制御
    '///</summary>
    '///<param name="sender"></param>
    '///<param name="e"></param>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Sub FormShinki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'クリップボードから一行取り込む
        Dim iData As IDataObject = Clipboard.GetDataObject()
        ' The text format must be present before GetData, so non-text clipboard contents are
        ' ignored.
        If iData IsNot Nothing AndAlso iData.GetDataPresent(DataFormats.Text) Then
            Dim tmp As String = CType(iData.GetData(DataFormats.Text), String)
            ' The whole clipboard text is taken if it contains "http" anywhere, not only at the
            ' start.
            If tmp.Contains("http") Then txtFeedUrl.Text = tmp
        End If
    End Sub


    '//****************************************************************************************
    '///<summary>
    '///OKボタンクリック時の処理
    '///</summary>
    '///<param name="sender"></param>
    '///<param name="e"></param>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        '画面の操作を制御
        txtFeedUrl.Enabled = False
        ' Disabling the buttons blocks a second click while the download runs on the UI thread.
        btnOk.Enabled = False
        btnCancel.Enabled = False
        FormMain.tslblStatus.Text = "新規作成中..."
        FormMain.Cursor = Cursors.WaitCursor
        ' Refresh paints the status text and wait cursor before the blocking download starts.
        FormMain.Refresh()

        Dim strDirName As String        'ディレクトリ名
        Dim strDirNameTree As String    'ディレクトリ名（ツリー）
        ' Level 0 uses the data root, and a level 1 folder node (ImageIndex 3 or more) uses its
        ' own folder. Any other level 1 node uses the root but names its parent in the tree, and
        ' deeper nodes use their parent's folder.
        Select Case FormMain.TreeView.SelectedNode.Level
            Case 0
                strDirName = strDirData
                strDirNameTree = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Text), String)
            Case 1
                If FormMain.TreeView.SelectedNode.ImageIndex >= 3 Then
                    strDirName = strDirData & "\" & fncNodeHead(FormMain.TreeView.SelectedNode.Text)
                    strDirNameTree = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Text), String)
                Else
                    strDirName = strDirData
                    strDirNameTree = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Parent.Text), String)
                End If
            Case Else
                strDirName = strDirData & "\" & fncNodeHead(FormMain.TreeView.SelectedNode.Parent.Text)
                strDirNameTree = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Parent.Text), String)
        End Select

        ' The fixed name New.db is what the later info, rename and delete steps refer to.
        subCreateSiteDB("", strDirName, "")     'New.dbを作成


        'フィードを取得
        Dim strCache As String = CType(fncHttpGet(txtFeedUrl.Text, "UTF-8"), String)
        ' The page is fetched as UTF-8 first; if fncEncType reports another encoding, it is
        ' fetched a second time in that encoding.
        Dim strEncType As String = CType(fncEncType(strCache), String)
        If strEncType <> "UTF-8" Then
            strCache = CType(fncHttpGet(txtFeedUrl.Text, strEncType), String)
        End If

        'フィードが読めなかったらエラー
        If strCache = "" Then
            ' Removes the placeholder New.db so a failed download leaves no empty database behind.
            Try
                System.IO.File.Delete(strDirName & "\New.db")
            Catch ex As Exception
                subErrorMessage("FormShinki/btnOk_Click", ex)
            End Try
            MessageBox.Show("フィードを受信できませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The jump skips registration but still runs the cleanup that restores the controls
            ' and closes the form.
            GoTo exp_End
        End If

        'フィードよりサイト情報登録、ファイル名変更、インデックス作成
        Dim strNewSiteName As String = ""
        ' Order matters: info is written into New.db before fncSetDBFileName renames it, and the
        ' index is built on the renamed file.
        subSetSiteInfo(txtFeedUrl.Text, strCache, "New.db", strDirName)
        strNewSiteName = CType(fncSetDBFileName("New.db", strDirName), String)
        subDbIndex(strNewSiteName, strDirName)

        '購読新規追加をツリーに反映（追加不具合があるため全件再読み込みはしない
        intActiveFlag = 0           '選択イベントを実行しない
        ' The returned name carries ".db", which is stripped to get the tree label.
        FormMain.subTreeView(strDirNameTree, strNewSiteName.Replace(".db", ""))
        intActiveFlag = 1
        ' After the flag is restored, the selection handler is run once by hand for the new node.
        FormMain.TreeView_AfterSelect(Nothing, Nothing)     '選択イベントを実行する

exp_End:
        txtFeedUrl.Enabled = True
        btnOk.Enabled = True
        btnCancel.Enabled = True
        FormMain.tslblStatus.Text = ""
        FormMain.Cursor = Cursors.Default
        Me.Close()
        ' Runs after Close on both the success and the failure path.
        Call FormMain.treeUpdate_Click(Nothing, Nothing)
    End Sub


    '//****************************************************************************************
    '///<summary>
    '///キャンセルボタンクリック時処理
    '///</summary>
    '///<param name="sender"></param>
    '///<param name="e"></param>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing has been created yet, so closing needs no cleanup.
        Me.Close()
    End Sub
End Class
