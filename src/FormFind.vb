Option Explicit On

''' <summary>
''' Finds items whose title, excerpt or memo holds a keyword across the feeds under the node that
''' was selected when the search began, one match a click: the feed is selected in the tree and the
''' item in the list. A click in the tree stops the search (TreeView_MouseClick), and the next click
''' here starts again from the selected node.
''' </summary>
Public Class FormFind

    Private Sub FormFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtKeyword.Text = strFindWord
        chkTargetTitle.Checked = (intArrFindTarget(0) = 1)
        chkTargetExcerpt.Checked = (intArrFindTarget(1) = 1)
        chkTargetMemo.Checked = (intArrFindTarget(2) = 1)
        ' The title is searched when no field has been chosen yet.
        If Not (chkTargetTitle.Checked Or chkTargetExcerpt.Checked Or chkTargetMemo.Checked) Then chkTargetTitle.Checked = True
        txtKeyword.Focus()
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        If txtKeyword.Text = "" Then
            MessageBox.Show("キーワードを入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtKeyword.Focus()
            Exit Sub
        End If
        If Not (chkTargetTitle.Checked Or chkTargetExcerpt.Checked Or chkTargetMemo.Checked) Then chkTargetTitle.Checked = True
        intArrFindTarget(0) = If(chkTargetTitle.Checked, 1, 0)
        intArrFindTarget(1) = If(chkTargetExcerpt.Checked, 1, 0)
        intArrFindTarget(2) = If(chkTargetMemo.Checked, 1, 0)

        '検索開始：対象サイトを "フォルダ\DB名" で列挙
        If intFindWorkFlag = 0 Or strFindWord <> txtKeyword.Text Then
            strFindWord = txtKeyword.Text
            nodFindSelNode = FormMain.TreeView.SelectedNode
            Dim lstSite As New List(Of String)
            Dim lstNode As ArrayList = FormMain.GetAllNodes(nodFindSelNode.Nodes)
            lstNode.Insert(0, nodFindSelNode)
            For Each nodSite As TreeNode In lstNode
                If nodSite.ImageIndex <= 2 Then lstSite.Add(FormMain.fncGetParentFolder(nodSite) & "\" & fncNodeHead(nodSite.Text) & ".db")
            Next
            strArrFindSite = lstSite.ToArray
            intFindSitePointer = -1
            strArrFindItem = New String() {}
            intFindItemPointer = 0
            intFindCount = 0
            intFindWorkFlag = 1
        End If

        '次の一致：無ければ次のサイトへ
        Do While intFindItemPointer >= strArrFindItem.Length OrElse strArrFindItem(intFindItemPointer) = ""
            intFindSitePointer += 1
            If intFindSitePointer >= strArrFindSite.Length Then
                intFindWorkFlag = 0
                FormMain.tslblStatus.Text = "「" & strFindWord & "」の検索を終了しました。" & intFindCount & "件の記事が見つかりました。"
                Exit Sub
            End If
            Dim strArrKey() As String = strArrFindSite(intFindSitePointer).Split("\"c)
            strArrFindItem = fncFindItem(strFindWord, intArrFindTarget(0), intArrFindTarget(1), intArrFindTarget(2), strArrKey(1), (strDirData & "\" & strArrKey(0)).Trim("\"c))
            intFindItemPointer = 0
        Loop

        'ツリーでサイトを、一覧で記事を選択
        For Each nodSite As TreeNode In FormMain.GetAllNodes(FormMain.TreeView.Nodes)
            If nodSite.Level > 0 AndAlso nodSite.ImageIndex <= 2 AndAlso FormMain.fncGetParentFolder(nodSite) & "\" & fncNodeHead(nodSite.Text) & ".db" = strArrFindSite(intFindSitePointer) Then
                FormMain.TreeView.SelectedNode = nodSite
                Exit For
            End If
        Next
        For Each dgrRow As DataGridViewRow In FormMain.DataGridView.Rows
            If dgrRow.Cells(5).Value.ToString = strArrFindItem(intFindItemPointer) Then
                FormMain.DataGridView.CurrentCell = dgrRow.Cells(0)
                Exit For
            End If
        Next
        intFindItemPointer += 1
        intFindCount += 1
        FormMain.tslblStatus.Text = "「" & strFindWord & "」" & intFindCount & "件目"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
