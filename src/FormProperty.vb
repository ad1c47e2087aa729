' Edits the settings of one feed, kept in its own SQLite file, through a dialog tied to the node
' selected in FormMain's tree. Load and OK each rebuild the database path from that node in the
' same way, so the selection must not change while the dialog is open. Load copies row SiteNo=1 of
' tSite into the controls. OK writes the controls back to that row, closes the dialog, sets the
' node's icon to the saved flag and calls FormMain.subDispMidokuNF on the node.
Imports System.Data.SQLite
Public Class FormProperty
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim SQL As New SQLiteCommand
        Dim intValidFlag As Integer
        Dim strNOW, strDir, strDb, strFilter, strMemo, strFeedUrl, strSiteName, strSiteUrl As String
        Dim strHeadNode, strSQL As String

        strNOW = Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss")

        '親ノードの値からフォルダ名を取得
        strHeadNode = ""
        ' The parent's head text becomes a subfolder only when the node's ImageIndex is below 3
        ' and its Level is not 1; otherwise the file sits directly under strDirData. Example: a
        ' level-2 node with icon 0 opens strDirData\<parent head>\<node head>.db.
        If FormMain.TreeView.SelectedNode.ImageIndex < 3 AndAlso FormMain.TreeView.SelectedNode.Level <> 1 Then
            strHeadNode = fncNodeHead(FormMain.TreeView.SelectedNode.Parent.Text)
        End If

        strDb = fncNodeHead(FormMain.TreeView.SelectedNode.Text) & ".db"
        '-----------------------------------------------
        '更新前でフォルダ（DBパス）を取得
        '-----------------------------------------------
        strDir = strDirData & "\" & strHeadNode
        ' When strHeadNode is empty the path would end in a backslash; trimming it leaves a single
        ' separator when the file name is joined below.
        strDir = strDir.Trim("\")

        '-----------------------------------------------
        '入力データを変数に移す
        '-----------------------------------------------
        If chkStatusValid.Checked Then
            ' Only 0 or 1 is produced here, and the same number later becomes the node's icon
            ' index.
            intValidFlag = 1
        Else
            intValidFlag = 0
        End If
        ' Single quotes are removed from every text field, so saved text never contains one.
        strFeedUrl = txtFeedUrl.Text.Replace("'", "")
        strSiteName = txtSiteName.Text.Replace("'", "")
        strSiteUrl = txtSiteUrl.Text.Replace("'", "")

        strFilter = txtFilter.Text.Replace("'", "")
        ' Carriage returns and line feeds are also dropped, so a multi-line memo is stored as one
        ' line.
        strMemo = txtMemo.Text.Replace("'", "").Replace(vbCr, "").Replace(vbLf, "")

        '-----------------------------------------------
        'データ更新
        '-----------------------------------------------
        Dim DB As New SQLiteConnection("Version=3;Data Source=" & strDir & "\" & strDb & ";New=True;Compress=True;UTF8Encoding=True;")
        Try
            DB.Open()

            SQL = DB.CreateCommand

            '--DB更新
            strSQL = "UPDATE tSite SET "
            ' ValidFlag is joined into the SQL text directly because it can only be 0 or 1; the
            ' free-text values go in as parameters.
            strSQL = strSQL & "ValidFlag=" & intValidFlag.ToString & ", "
            strSQL = strSQL & "SiteName=@SiteName, "
            strSQL = strSQL & "SiteUrl=@SiteUrl, "
            strSQL = strSQL & "RssUrl=@RssUrl, "
            strSQL = strSQL & "Filter=@Filter, "
            strSQL = strSQL & "Memo=@Memo, "
            strSQL = strSQL & "ModDate=@ModDate "
            ' Load reads this same row, so both handlers work on SiteNo=1 only.
            strSQL = strSQL & "WHERE SiteNo=1;"
            SQL.CommandText = strSQL
            SQL.Parameters.AddWithValue("@SiteName", strSiteName)
            SQL.Parameters.AddWithValue("@SiteUrl", strSiteUrl)
            SQL.Parameters.AddWithValue("@RssUrl", strFeedUrl)
            SQL.Parameters.AddWithValue("@Filter", strFilter)
            SQL.Parameters.AddWithValue("@Memo", strMemo)
            SQL.Parameters.AddWithValue("@ModDate", strNOW)
            SQL.ExecuteNonQuery()

        Catch ex As Exception
            ' A failed save is reported and the dialog stays open, so the tree icon keeps the
            ' saved flag.
            subErrorMessage("FormProperty/btnOk_Click", ex)
            ' Leaving from inside Try still runs Finally, so the connection is closed and the tree
            ' node is left unchanged.
            Exit Sub
        Finally
            DB.Close()
        End Try

        Me.Close()
        'メインのTreeViewもテキストボックスの値で更新
        FormMain.TreeView.SelectedNode.SelectedImageIndex = intValidFlag
        ' Setting both indexes to the 0/1 flag keeps the icon below 3, so the folder test above
        ' picks the same parent next time.
        FormMain.TreeView.SelectedNode.ImageIndex = intValidFlag
        '未読数・ソート
        FormMain.subDispMidokuNF(FormMain.TreeView.SelectedNode)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub FormProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim SQL As SQLiteCommand
        Dim DB As SQLiteConnection
        Dim recData As SQLiteDataReader
        Dim strHead_node As String
        Dim intValidFlag As Integer
        Dim strDb, strDir As String
        Dim strSiteName, strSiteUrl, strRssType, strFeedUrl, strFilter, strMemo As String

        '親ノードの値からフォルダ名を取得
        strHead_node = ""
        If FormMain.TreeView.SelectedNode.ImageIndex < 3 AndAlso FormMain.TreeView.SelectedNode.Level <> 1 Then
            strHead_node = fncNodeHead(FormMain.TreeView.SelectedNode.Parent.Text)
        End If
        strDb = fncNodeHead(FormMain.TreeView.SelectedNode.Text) & ".db"
        '-----------------------------------------------
        '更新前でフォルダ（DBパス）を取得
        '-----------------------------------------------
        strDir = strDirData & "\" & strHead_node
        strDir = strDir.Trim("\")

        '-----------------------------------------------
        'サイト情報取得
        '-----------------------------------------------
        DB = New SQLiteConnection("Version=3;Data Source=" & strDir & "\" & strDb & ";New=True;Compress=True;UTF8Encoding=True;")
        SQL = New SQLiteCommand
        DB.Open()
        SQL = DB.CreateCommand
        SQL.CommandText = "SELECT ValidFlag, SiteName, SiteUrl, RssType, RssUrl, Filter, Memo From tSite WHERE SiteNo=1;"
        recData = SQL.ExecuteReader()

        ' These defaults stay if no row matches, which leaves the fields blank and the box
        ' unchecked.
        intValidFlag = 0
        strSiteName = ""
        strSiteUrl = ""

        strRssType = ""
        strFeedUrl = ""
        strFilter = ""
        strMemo = ""

        Try
            While recData.Read()         'レコードを１行ずつ取り出す
                ' A NULL in any of the text columns makes GetString throw; Finally still closes
                ' the reader and the connection.
                intValidFlag = recData.GetValue(0)
                strSiteName = recData.GetString(1)
                strSiteUrl = recData.GetString(2)
                strRssType = recData.GetString(3)
                strFeedUrl = recData.GetString(4)
                strFilter = recData.GetString(5)
                strMemo = recData.GetString(6)
            End While
        Finally
            recData.Close()
            DB.Close()
        End Try

        'txt設定
        '-------------------------------------
        '有効/無効
        If intValidFlag = 1 Then
            chkStatusValid.Checked = True
        Else
            chkStatusValid.Checked = False
        End If
        'フィードのURL
        txtFeedUrl.Text = strFeedUrl
        'フィードの種類
        lblRssType.Text = strRssType
        'サイト名
        txtSiteName.Text = strSiteName
        'サイトのURL
        txtSiteUrl.Text = strSiteUrl
        'フィルタリング
        txtFilter.Text = strFilter
        'メモ
        txtMemo.Text = strMemo

    End Sub

End Class
