Imports System.Web
Imports System.Data.SQLite


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "treeAllKidoku_Click"
    Private Sub treeAllKidoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeAllKidoku.Click
        Dim nodWork As TreeNode
        Dim strDbName As String
        Dim strFolder As String
        Dim strFolder1 As String

        Call subFlushKidoku()

        If TreeView.SelectedNode.Level = 0 Then
            Exit Sub
        ElseIf TreeView.SelectedNode.Level = 1 And TreeView.SelectedNode.ImageIndex >= 3 Then '選択がフォルダで既読操作
            For Each nodWork In TreeView.SelectedNode.Nodes
                If nodWork.ImageIndex <= 2 And nodWork.Text.Contains(" (") Then
                    strDbName = fncNodeHead(nodWork.Text) & ".db"
                    strFolder = strDirData & "\" & fncNodeHead(TreeView.SelectedNode.Text)
                    Call subAllKidoku(strDbName, strFolder)
                    subDispMidokuNode(nodWork)
                End If
            Next
            Call subDispMidokuFolder(TreeView.SelectedNode)
        Else
            strFolder1 = fncGetParentFolder(TreeView.SelectedNode)
            strDbName = fncNodeHead(TreeView.SelectedNode.Text) & ".db"
            If strFolder1 = "" Then
                strFolder = strDirData
            Else
                strFolder = strDirData & "\" & strFolder1
            End If
            Call subAllKidoku(strDbName, strFolder)
            Call subDispMidokuNF(TreeView.SelectedNode)
        End If

        Call TreeView_AfterSelect(Nothing, Nothing)
    End Sub
#End Region


#Region "treeDel_Click"
    Private Sub treeDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeDel.Click
        Try
            If TreeView.SelectedNode.ImageIndex >= 3 AndAlso TreeView.SelectedNode.GetNodeCount(False) > 0 Then
                MessageBox.Show("フォルダ内にフィードがある場合はフォルダを削除できません。", "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim strFolder As String = fncGetParentFolder(TreeView.SelectedNode)

            Dim intRetCode As Integer
            intRetCode = MessageBox.Show("サイトを本当に削除しますか？", "サイトの削除確認", _
            MessageBoxButtons.OKCancel)
            If intRetCode = DialogResult.OK Then

                If TreeView.SelectedNode.ImageIndex >= 3 Then 'フォルダー削除
                    System.IO.Directory.Delete(strDirData & "\" & fncNodeHead(TreeView.SelectedNode.Text), True)
                    TreeView.SelectedNode.Remove()
                Else 'サイト削除
                    Dim nodWork As TreeNode = TreeView.SelectedNode.Parent
                    System.IO.File.Delete(strDirData & "\" & strFolder & "\" & _
                    fncNodeHead(TreeView.SelectedNode.Text) & ".db")
                    TreeView.SelectedNode.Remove()
                    Call subDispMidokuNF(nodWork)
                End If

            End If
        Catch ex As Exception
            subErrorMessage("FormMain/treeDel_Click", ex)
        End Try

    End Sub
#End Region


#Region "treeRename_Click"
    Private Sub treeRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeRename.Click
        Dim fmRename As New FormRename
        fmRename.ShowDialog()
    End Sub
#End Region


#Region "TreeOptimize_Click"
    Private Sub TreeOptimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeOptimize.Click
        Dim Proc As System.Diagnostics.Process
        Dim PsI As New System.Diagnostics.ProcessStartInfo()
        Dim strCommand As String
        Dim strFolder As String
        Dim strDbName As String
        Dim strFolder1 As String = ""
        Dim strTemp As String = System.IO.Path.GetTempPath() & "feedman_temp.db"

        If TreeView.SelectedNode.ImageIndex < 3 AndAlso TreeView.SelectedNode.Level <> 1 Then
            strFolder1 = fncNodeHead(TreeView.SelectedNode.Parent.Text)
        End If

        strDbName = fncNodeHead(TreeView.SelectedNode.Text) & ".db"
        strFolder = strDirData & "\" & strFolder1

        strFolder = strFolder.Trim("\")

        subDbIndex(strDbName, strFolder)

        strCommand = strDirBase & "\sqlite3.exe"

        Try
            System.IO.File.Copy(strFolder & "\" & strDbName, strTemp, True)
        Catch ex As Exception
            MessageBox.Show("DBファイルの最適化が実行できませんでした。" & vbCrLf & _
                            "Feedman.exeファイルのプロパティで管理者としてプログラムを実行するように設定してください。", _
            "DBファイルの最適化", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        PsI.FileName = strCommand
        PsI.CreateNoWindow = True
        PsI.UseShellExecute = False
        PsI.RedirectStandardOutput = True
        PsI.Arguments = """" & strTemp & """" & " vacuum"

        Proc = System.Diagnostics.Process.Start(PsI)
        Dim strResult As String
        strResult = Proc.StandardOutput.ReadToEnd()
        Proc.Close()

        PsI.Arguments = """" & strTemp & """" & " reindex"

        Proc = System.Diagnostics.Process.Start(PsI)
        Dim strResult2 As String
        strResult2 = Proc.StandardOutput.ReadToEnd()
        Proc.Close()

        System.IO.File.Copy(strTemp, strFolder & "\" & strDbName, True)
        System.IO.File.Delete(strTemp)

        MessageBox.Show(strDbName & "ファイルを最適化しました。", "DBファイルの最適化", MessageBoxButtons.OK, MessageBoxIcon.None _
        , MessageBoxDefaultButton.Button1)

    End Sub
#End Region


#Region "treeProperty_Click"
    Private Sub treeProperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeProperty.Click
        Dim fmProperty As New FormProperty
        fmProperty.ShowDialog()
    End Sub
#End Region


#Region "更新処理"
    '更新処理
    Sub subUpdate()

        If TreeView.SelectedNode.Level = 1 And TreeView.SelectedNode.ImageIndex >= 3 Then
            subFolderUpdate(TreeView.SelectedNode)
        Else
            ReDim strUpdFolder(1)
            ReDim strUpdFile(1)
            ReDim nodUpdNode(1)
            intUpdFlag = 1
            intUpdPointer = 1

            If TreeView.SelectedNode.ImageIndex = 1 Then
                strUpdFile(1) = fncNodeHead(TreeView.SelectedNode.Text)
                strUpdFolder(1) = ""
                nodUpdNode(1) = TreeView.SelectedNode
                If TreeView.SelectedNode.Level = 2 Then
                    strUpdFolder(1) = fncNodeHead(TreeView.SelectedNode.Parent.Text)
                End If
            End If
            ' Only an enabled feed (icon 1) is queued; with none the update run just ends.
            intUpdMax = If(nodUpdNode(1) Is Nothing, 0, 1)
            Timer_Upd.Enabled = True
        End If
    End Sub

    '全サイト更新処理
    Sub subAllUpdate()
        Dim nodNode As TreeNode
        ReDim strUpdFolder(GetAllNodes(TreeView.Nodes).Count)
        ReDim strUpdFile(GetAllNodes(TreeView.Nodes).Count)
        ReDim nodUpdNode(GetAllNodes(TreeView.Nodes).Count)
        intUpdFlag = 1
        intUpdPointer = 1

        Dim iCount As Integer = 1
        For Each nodNode In GetAllNodes(TreeView.Nodes)
            If nodNode.Level > 0 AndAlso nodNode.ImageIndex = 1 Then
                strUpdFile(iCount) = fncNodeHead(nodNode.Text)
                strUpdFolder(iCount) = ""
                nodUpdNode(iCount) = nodNode
                If nodNode.Level = 2 Then
                    strUpdFolder(iCount) = fncNodeHead(nodNode.Parent.Text)
                End If
                iCount = iCount + 1
            End If
        Next
        intUpdMax = iCount - 1
        Timer_Upd.Enabled = True
    End Sub

    '選択中フォルダのサイトを全て更新処理
    Private Sub subFolderUpdate(ByVal nodNode As System.Windows.Forms.TreeNode)
        Dim nodWork As TreeNode
        ReDim strUpdFolder(GetAllNodes(nodNode.Nodes).Count)
        ReDim strUpdFile(GetAllNodes(nodNode.Nodes).Count)
        ReDim nodUpdNode(GetAllNodes(nodNode.Nodes).Count)
        intUpdFlag = 1
        intUpdPointer = 1

        Dim iCount As Integer = 1
        For Each nodWork In GetAllNodes(nodNode.Nodes)
            If nodWork.ImageIndex = 1 Then
                strUpdFile(iCount) = fncNodeHead(nodWork.Text)
                strUpdFolder(iCount) = ""
                nodUpdNode(iCount) = nodWork
                If nodWork.Level = 2 Then
                    strUpdFolder(iCount) = fncNodeHead(nodWork.Parent.Text)
                End If
                iCount = iCount + 1
            End If
        Next
        intUpdMax = iCount - 1
        Timer_Upd.Enabled = True
    End Sub
#End Region


#Region "Browserオブジェクト用Loadedイベントプロシージャ"
    Private Sub xm0_Loaded() Handles xm0.Loaded
        Call subXmlDocumentCompleted(0, xm0.OuterXml)
    End Sub
    Private Sub xm1_Loaded() Handles xm1.Loaded
        Call subXmlDocumentCompleted(1, xm1.OuterXml)
    End Sub
    Private Sub xm2_Loaded() Handles xm2.Loaded
        Call subXmlDocumentCompleted(2, xm2.OuterXml)
    End Sub
    Private Sub xm3_Loaded() Handles xm3.Loaded
        Call subXmlDocumentCompleted(3, xm3.OuterXml)
    End Sub
    Private Sub xm4_Loaded() Handles xm4.Loaded
        Call subXmlDocumentCompleted(4, xm4.OuterXml)
    End Sub
    Private Sub xm5_Loaded() Handles xm5.Loaded
        Call subXmlDocumentCompleted(5, xm5.OuterXml)
    End Sub
    Private Sub xm6_Loaded() Handles xm6.Loaded
        Call subXmlDocumentCompleted(6, xm6.OuterXml)
    End Sub
    Private Sub xm7_Loaded() Handles xm7.Loaded
        Call subXmlDocumentCompleted(7, xm7.OuterXml)
    End Sub
    Private Sub xm8_Loaded() Handles xm8.Loaded
        Call subXmlDocumentCompleted(8, xm8.OuterXml)
    End Sub
    Private Sub xm9_Loaded() Handles xm9.Loaded
        Call subXmlDocumentCompleted(9, xm9.OuterXml)
    End Sub
#End Region


#Region "tsbtnShinki_Click"
    Private Sub tsbtnShinki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShinki.Click
        treeShinki_Click(Nothing, Nothing)
    End Sub
#End Region


#Region "TreeView_MouseClick"
    Private Sub TreeView_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView.MouseClick
        '検索中ならば中断
        intFindWorkFlag = 0
    End Sub
#End Region


#Region "TreeView_AfterSelect"
    ' フォルダの展開指示イベントプロシージャ 
    Public Sub TreeView_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterSelect
        Dim dsItem As DataSet
        Dim dsSource As DataSet
        Dim dvSource As DataView
        Dim intWork As Integer
        If intActiveFlag = 1 Then
            dsItem = New DataSet
            dsSource = New DataSet

            '既読にする
            Call subFlushKidoku()

            If TreeView.SelectedNode.ImageIndex >= 3 Then 'フォルダノード選択時
                intMidokuFile = 0
                intMidokuFolder = CInt(fncFolderItemCount(1, 0, TreeView.SelectedNode))
                intWork = intMidokuFolder

                Dim nodNode As TreeNode
                Dim strDbName As String
                Dim strFolder As String
                For Each nodNode In TreeView.SelectedNode.Nodes
                    If nodNode.ImageIndex <= 2 Then
                        strDbName = fncNodeHead(nodNode.Text) & ".db"
                        If TreeView.SelectedNode.Level = 0 Then
                            strFolder = strDirData
                        Else
                            strFolder = strDirData & "\" & fncNodeHead(TreeView.SelectedNode.Text)
                        End If
                        dsItem = fncDataSet(CInt(htConfig("Folder_Selection")), strDbName, strFolder)
                        If dsItem.Tables(0).Rows.Count > 0 Then '記事一覧のフォルダサイト毎に件数ゼロでない場合
                            dsSource.Merge(dsItem) '子サイトの記事一覧をマージ
                        End If
                    End If
                Next
            Else 'サイトノード選択時
                Dim strDbName As String = fncNodeHead(TreeView.SelectedNode.Text) & ".db"
                Dim strFolder As String = strDirData & "\" & fncNodeHead(fncGetParentFolder(TreeView.SelectedNode))
                strFolder = strFolder.Trim("\")

                dsSource = fncDataSet(-1, strDbName, strFolder)
                intMidokuFile = CInt(fncItemCount(1, 0, strDbName, strFolder))
                intMidokuFolder = CInt(fncFolderItemCount(1, 0, TreeView.SelectedNode.Parent))
                intWork = intMidokuFile
            End If

            DataGridView.Enabled = False

            If dsSource.Tables.Count = 0 Then
                dsSource = fncDataSet(-1, "sys.db", strDirBase)
            End If

            dvSource = New DataView
            dvSource.Table = dsSource.Tables("Title,PubDate,SiteName,Author,Category,ItemNo,ReadFlag,MarkFlag,ItemUrl,Excerpt,Html,Memo,RegDate,ModDate,Folder,DBName,ReadOrgFlag,MarkOrgFlag")
            dvSource.Sort = "ReadOrgFlag DESC,MarkOrgFlag DESC,SiteName,PubDate DESC" '記事一覧をソート 
            DataGridView.DataSource = dvSource 'データグリッドにデータをセット
            If DataGridView.RowCount > 0 Then
                DataGridView.Rows(DataGridView.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = Color.FromArgb(210, 210, 230)
                tslblStatus.Text = "記事件数: " & intWork.ToString & "/" & DataGridView.RowCount.ToString
            End If

            DataGridView.Enabled = True
            Call subDispMidokuNF(TreeView.SelectedNode)
        End If
    End Sub
#End Region


#Region "subDispMidokuNF"
    '未読数表示
    Sub subDispMidokuNF(ByVal nodNode As TreeNode)
        Select Case nodNode.Level
            Case 0
                Call subDispMidokuFolder(nodNode)
            Case 1
                If nodNode.ImageIndex >= 3 Then
                    '選択ノードがフォルダ
                    Call subDispMidokuFolder(nodNode)
                Else
                    '選択ノードがサイト
                    Call subDispMidokuNode(nodNode)
                    Call subDispMidokuFolder(nodNode.Parent)
                End If
            Case 2
                Call subDispMidokuNode(nodNode)
                Call subDispMidokuFolder(nodNode.Parent)
        End Select
    End Sub
#End Region


#Region "subDispMidokuNode"
    '未読数表示
    Private Sub subDispMidokuNode(ByVal nodNode As TreeNode)
        Dim strDatabase As String
        Dim strFolder As String
        Dim intFileCount As Integer

        strDatabase = fncNodeHead(nodNode.Text) & ".db"
        strFolder = strDirData
        If nodNode.Level = 2 Then
            strFolder = strDirData & "\" & fncNodeHead(nodNode.Parent.Text)
        End If

        '未読数取得
        intFileCount = CInt(fncItemCount(1, 0, strDatabase, strFolder))

        If intFileCount > 0 Then
            nodNode.NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Bold)
            nodNode.Text = fncNodeHead(nodNode.Text) & " (" & CStr(intFileCount) & ")" 'サイトのカウント表示
        Else
            nodNode.NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Regular)
            nodNode.Text = fncNodeHead(nodNode.Text)
        End If

        intMidokuFile = intFileCount

    End Sub
#End Region


#Region "subOldDispMidokuFolder"
    '未読数表示
    Private Sub subOldDispMidokuFolder(ByVal nodNode As TreeNode)
        Dim i As Integer
        Dim intFileCount As Integer
        Dim intFolderCount As Integer
        Dim strDatabase As String
        Dim strFolder As String

        'サイトフォルダの場合
        If nodNode.ImageIndex >= 3 Then

            intFolderCount = 0

            For i = 0 To nodNode.Nodes.Count - 1

                If nodNode.Nodes.Item(i).ImageIndex <= 2 Then

                    strDatabase = fncNodeHead(nodNode.Nodes.Item(i).Text) & ".db"

                    strFolder = strDirData & "\" & fncNodeHead(nodNode.Text)
                    strFolder = strFolder.Replace("\db\購読", "\db")
                    intFileCount = CInt(fncItemCount(1, 0, strDatabase, strFolder))

                    intFolderCount = intFolderCount + intFileCount

                    If intFileCount > 0 Then 'サイトフォルダのカウント表示
                        nodNode.Nodes.Item(i).NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont, System.Drawing.FontStyle.Bold)
                        nodNode.Nodes.Item(i).Text = fncNodeHead(nodNode.Nodes.Item(i).Text) & " (" & CStr(intFileCount) & ")"
                    Else
                        nodNode.Nodes.Item(i).NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont, System.Drawing.FontStyle.Regular)
                        nodNode.Nodes.Item(i).Text = fncNodeHead(nodNode.Nodes.Item(i).Text)
                    End If

                End If

            Next

            If intFolderCount > 0 Then 'サイトフォルダのカウント表示
                nodNode.NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont, System.Drawing.FontStyle.Bold)
                nodNode.Text = fncNodeHead(nodNode.Text) & " (" & CStr(intFolderCount) & ")"
            Else
                nodNode.NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont, System.Drawing.FontStyle.Regular)
                nodNode.Text = fncNodeHead(nodNode.Text)
            End If

        End If

        intMidokuFolder = intFolderCount

    End Sub
#End Region


#Region "subDispMidokuFolder"
    'フォルダ数表示

    Private Sub subDispMidokuFolder(ByVal nodNode As TreeNode)
        Dim i As Integer
        Dim intFileCount As Integer
        Dim intFolderCount As Integer

        If nodNode.ImageIndex >= 3 Then

            intFolderCount = 0

            For i = 0 To nodNode.Nodes.Count - 1
                Dim nodWork As TreeNode = nodNode.Nodes.Item(i)
                If nodWork.ImageIndex <= 2 Then
                    intFileCount = CInt(fncNodeMidoku(nodWork.Text))
                    intFolderCount = intFolderCount + intFileCount
                End If
            Next

            If intFolderCount > 0 Then
                nodNode.NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Bold)
                nodNode.Text = fncNodeHead(nodNode.Text) & " (" & CStr(intFolderCount) & ")"
            Else
                nodNode.NodeFont = New Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, CSng(htConfig("Tree_Font_Size")), FontStyle.Regular)
                nodNode.Text = fncNodeHead(nodNode.Text)
            End If

            intMidokuFolder = intFolderCount
        End If
    End Sub
#End Region


#Region "gridKidoku_Click"
    Private Sub gridKidoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridKidoku.Click
        Dim strItemNo As String
        Dim strDbName As String
        Dim strFolder As String
        Dim strFolders As String
        Dim dgrGridRow As DataGridViewRow
        Dim nodWork As TreeNode
        Dim hashWork As New Hashtable
        Dim items() As String

        Call subFlushKidoku()

        For Each dgrGridRow In DataGridView.SelectedRows
            DataGridView(6, dgrGridRow.Index).Value = 0
            hashWork(DataGridView(16, dgrGridRow.Index).Value & "\" & DataGridView(17, dgrGridRow.Index).Value) = _
            hashWork(DataGridView(16, dgrGridRow.Index).Value & "\" & DataGridView(17, dgrGridRow.Index).Value) & _
             DataGridView(5, dgrGridRow.Index).Value & "," 'ハッシュテーブル作成
        Next

        DataGridView.Enabled = False
        If DataGridView.CurrentRow IsNot Nothing Then
            DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(1)
            DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentRow.Index).Cells(0)
        End If
        DataGridView.Enabled = True

        For Each strFolders In hashWork.Keys
            items = Split(strFolders, "\", -1)
            strFolder = strDirData & "\" & items(0)
            strFolder = strFolder.Trim("\")
            strDbName = items(1)
            strItemNo = hashWork(strFolders).ToString.Trim(",")
            Call subReadFlag(0, strDbName, strFolder, strItemNo)
        Next

        'ノードの未読数表示
        If TreeView.SelectedNode.ImageIndex >= 3 Then '　フォルダノードの場合
            For Each nodWork In TreeView.SelectedNode.Nodes
                If nodWork.ImageIndex <= 2 Then
                    If hashWork(CStr(fncNodeHead(nodWork.Parent.Text).ToString.Replace("購読", "") & "\" & fncNodeHead(nodWork.Text) & ".db")) <> "" Then
                        Call subDispMidokuNode(nodWork)
                    End If
                End If
            Next
            Call subDispMidokuFolder(TreeView.SelectedNode)
        Else
            Call subDispMidokuNF(TreeView.SelectedNode)
        End If

    End Sub
#End Region


End Class
