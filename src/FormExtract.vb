''' <summary>
''' Runs a keyword search over the article databases of the node selected in FormMain's tree and
''' shows the hits in FormMain's grid. On load it restores the three search-field checkboxes from
''' the shared intArrExtractTarget array and lists the sites in scope. On OK it queries each site's
''' .db file through fncExtractDataSet, merges the results, binds a sorted view, then writes the
''' keyword and field choices back to shared state. The CheckedChanged handlers keep at least one
''' field selected.
''' </summary>
Public Class FormExtract
    Private Sub FormExtract_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtKeyword.Focus()

        ' Indexes 0, 1 and 2 hold 1 or 0 for title, excerpt and memo; btnOk_Click writes them
        ' back, so the last choice reappears next time.
        If intArrExtractTarget(0) = 1 Then
            chkTargetTitle.Checked = True
        Else
            chkTargetTitle.Checked = False
        End If

        If intArrExtractTarget(1) = 1 Then
            chkTargetExcerpt.Checked = True
        Else
            chkTargetExcerpt.Checked = False
        End If

        If intArrExtractTarget(2) = 1 Then
            chkTargetMemo.Checked = True
        Else
            chkTargetMemo.Checked = False
        End If
        ' If every stored flag is zero, title is checked so the search always has a field.
        If Not (chkTargetTitle.Checked Or chkTargetExcerpt.Checked Or chkTargetMemo.Checked) Then chkTargetTitle.Checked = True

        '対象サイト
        txtScope.Text = ""
        Dim n As TreeNode
        ' An ImageIndex of 3 or more is treated as a folder: each child with index 2 or less is a
        ' site in scope. Otherwise the selected node itself is the single site.
        If FormMain.TreeView.SelectedNode.ImageIndex >= 3 Then
            For Each n In FormMain.TreeView.SelectedNode.Nodes
                If n.ImageIndex <= 2 Then
                    txtScope.Text &= fncNodeHead(n.Text) & vbCrLf
                End If
            Next
        Else
            txtScope.Text &= fncNodeHead(FormMain.TreeView.SelectedNode.Text)
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim dstTarget As New DataSet
        Dim dstWork As New DataSet

        ' An empty keyword shows an error and leaves the dialog open.
        If txtKeyword.Text = "" Then
            MessageBox.Show("キーワードを入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtKeyword.Focus()
        Else

            Dim intTitle As Integer = 0
            If chkTargetTitle.Checked = True Then
                intTitle = 1
            End If
            Dim intExcerpt As Integer = 0
            If chkTargetExcerpt.Checked = True Then
                intExcerpt = 1
            End If
            Dim intMemo As Integer = 0
            If chkTargetMemo.Checked = True Then
                intMemo = 1
            End If

            If FormMain.TreeView.SelectedNode.ImageIndex >= 3 Then
                Dim n As TreeNode
                FormMain.tsmenuNextSelUnread_Click(Nothing, Nothing)
                For Each n In FormMain.TreeView.SelectedNode.Nodes
                    If n.ImageIndex <= 2 Then
                        Dim strFName As String = fncNodeHead(n.Text) & ".db"
                        Dim strFPath As String
                        ' For a folder at the tree root, the site files sit directly in
                        ' strDirData. For a deeper folder "News", a site "A" is read from
                        ' strDirData\News\A.db.
                        If FormMain.TreeView.SelectedNode.Level = 0 Then
                            strFPath = strDirData
                        Else
                            strFPath = strDirData & "\" & fncNodeHead(FormMain.TreeView.SelectedNode.Text)
                        End If
                        ' Single quotes are stripped from the keyword. Result sets with no rows
                        ' are not merged.
                        dstWork = fncExtractDataSet(txtKeyword.Text.Replace("'", ""), intTitle, intExcerpt, intMemo, strFName, strFPath)
                        If dstWork.Tables(0).Rows.Count > 0 Then
                            dstTarget.Merge(dstWork)
                        End If
                    End If
                Next
            Else
                Dim strFName As String = fncNodeHead(FormMain.TreeView.SelectedNode.Text) & ".db"
                Dim strFPath As String = strDirData & "\" & fncNodeHead(FormMain.fncGetParentFolder(FormMain.TreeView.SelectedNode))
                ' When the parent folder head is empty, the path would end in "\"; trimming leaves
                ' strDirData itself.
                strFPath = strFPath.Trim("\"c)
                dstTarget = fncExtractDataSet(txtKeyword.Text.Replace("'", ""), intTitle, intExcerpt, intMemo, strFName, strFPath)
            End If

            FormMain.DataGridView.Enabled = False
            'データセットがない場合
            If dstTarget.Tables.Count = 0 Then
                dstTarget = fncDataSet(-1, "sys.db", strDirBase)
            End If

            Dim dv As New DataView
            ' The table is looked up by a name that is the whole column list, so it must match the
            ' name the extract and fallback queries give it.
            dv.Table = dstTarget.Tables("Title,PubDate,SiteName,Author,Category,ItemNo,ReadFlag,MarkFlag,ItemUrl,Excerpt,Html,Memo,RegDate,ModDate,Folder,DBName,ReadOrgFlag,MarkOrgFlag")
            ' Rows with ReadOrgFlag and then MarkOrgFlag set come first, then rows by site name,
            ' with the newest PubDate first within a site.
            dv.Sort = "ReadOrgFlag DESC,MarkOrgFlag DESC,SiteName,PubDate DESC"
            FormMain.DataGridView.DataSource = dv
            If FormMain.DataGridView.RowCount > 0 Then
                ' Gives the current row a pale blue-grey selection colour.
                FormMain.DataGridView.Rows(FormMain.DataGridView.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = Color.FromArgb(210, 210, 230)
            End If
            FormMain.DataGridView.Enabled = True
            FormMain.tslblStatus.Text = "「" & txtKeyword.Text.Replace("'", "") & "」で検索した結果、" & FormMain.DataGridView.RowCount & "件の記事が見つかりました。"

            ' Records that a search ran and stores the same quote-stripped keyword shown in the
            ' status text.
            intFindWorkFlag = 1
            strFindWord = txtKeyword.Text.Replace("'", "")

            If chkTargetTitle.Checked = True Then
                intArrExtractTarget(0) = 1
            Else
                intArrExtractTarget(0) = 0
            End If
            If chkTargetExcerpt.Checked = True Then
                intArrExtractTarget(1) = 1
            Else
                intArrExtractTarget(1) = 0
            End If
            If chkTargetMemo.Checked = True Then
                intArrExtractTarget(2) = 1
            Else
                intArrExtractTarget(2) = 0
            End If
            Me.Close()

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unchecking the last checked box re-checks it. The re-check fires this handler again, but the
    ''' condition is then false, so it stops.
    ''' </summary>
    Private Sub chkTargetTitle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTargetTitle.CheckedChanged
        If chkTargetTitle.Checked = False And chkTargetExcerpt.Checked = False And chkTargetMemo.Checked = False Then
            chkTargetTitle.Checked = True
        End If
    End Sub

    Private Sub chkTargetExcerpt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTargetExcerpt.CheckedChanged
        If chkTargetExcerpt.Checked = False And chkTargetTitle.Checked = False And chkTargetMemo.Checked = False Then
            chkTargetExcerpt.Checked = True
        End If
    End Sub

    Private Sub chkTargetMemo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTargetMemo.CheckedChanged
        If chkTargetMemo.Checked = False And chkTargetTitle.Checked = False And chkTargetExcerpt.Checked = False Then
            chkTargetMemo.Checked = True
        End If
    End Sub

    Private Sub cmenuExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmenuExtract.Click
        ' The context-menu item runs the same search as the OK button.
        Call btnOk_Click(Nothing, Nothing)
    End Sub
End Class
