' Renames the folder or .db file behind the node selected in FormMain's tree, then rebuilds the
' tree. On load, the node's name goes into both the old-name and new-name boxes. On OK, the new
' name has unsafe characters replaced and is checked for a clash in the target folder. Only then
' is the folder or file moved under strDirData and FormMain.subTreeView called.
' FormMain.TreeView.SelectedNode must stay set for the dialog's lifetime, because every handler
' reads it again.
Option Explicit On

Imports System.Windows.Forms

Public Class FormRename


    '//****************************************************************************************
    '///<summary>
    '///フォームロード処理
    '///</summary>
    '///<param name="sender"></param>
    '///<param name="e"></param>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Sub FormRename_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '変更前の名前をコントロールにセット
        txtOldName.Text = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Text), String)
        '名前コントロールに変更前の名前をセット
        txtName.Text = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Text), String)
        '選択状態にする
        txtName.SelectAll()
        ' Selecting the whole text and focusing the box lets the user type a replacement at once.
        txtName.Focus()
    End Sub


    '//****************************************************************************************
    '///<summary>
    '///OKボタン処理
    '///</summary>
    '///<param name="sender"></param>
    '///<param name="e"></param>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim strReturn As String     '戻り値

            '変更後の名前の文字列調整とDBファイル名にする
            Dim strNewName As String = txtName.Text         '名前コントロールから値を取得
            ' Every character Windows forbids in file names, plus comma and semicolon, becomes an
            ' underscore, so "a/b:c" becomes "a_b_c".
            strNewName = strNewName.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_") _
                                   .Replace("?", "_").Replace("""", "_").Replace("<", "_").Replace(">", "_") _
                                   .Replace("|", "_").Replace(",", "_").Replace(";", "_")

            '元の名前のフォルダを取得
            Dim strBaseDirName As String = ""
            ' Nodes with ImageIndex below 3 are handled as .db files below a folder node; nodes at
            ' 3 or above are handled as folders directly under strDirData.
            If FormMain.TreeView.SelectedNode.ImageIndex < 3 Then
                ' At level 1 a file node keeps an empty folder name, so its file is looked for
                ' directly under strDirData.
                If FormMain.TreeView.SelectedNode.Level <> 1 Then
                    strBaseDirName = CType(fncNodeHead(FormMain.TreeView.SelectedNode.Parent.Text), String)
                End If
            End If

            '同名のフォルダ、ファイルが存在するか
            If FormMain.TreeView.SelectedNode.ImageIndex >= 3 Then
                ' Folders are checked by bare name in strDirData; files get ".db" appended and are
                ' checked inside their parent folder.
                strReturn = CType(fncCheck(strNewName, strDirData), String)
            Else
                strReturn = CType(fncCheck(strNewName & ".db", strDirData & "\" & strBaseDirName), String)
            End If
            ' Any result other than "ok" stops the rename before anything on disk is touched.
            If strReturn <> "ok" Then
                MessageBox.Show("既に同じ名前ファイルまたはフォルダが存在します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Writing the sanitized name back shows the user the exact name that clashed.
                txtName.Text = strNewName
                txtName.SelectAll()
                txtName.Focus()
                Return
            End If

            'リネーム
            If FormMain.TreeView.SelectedNode.ImageIndex >= 3 Then
                ' The source path is built from txtOldName, captured at load, so edits to txtName
                ' never change which item is moved.
                System.IO.Directory.Move(strDirData & "\" & Me.txtOldName.Text, strDirData & "\" & strNewName)
            Else
                System.IO.File.Move(strDirData & "\" & strBaseDirName & "\" & Me.txtOldName.Text & ".db", strDirData & "\" & strBaseDirName & "\" & strNewName & ".db")
            End If

            'ツリーを再作成
            FormMain.subTreeView(strBaseDirName, strNewName)

            'ウィンドウを閉じる
            Me.Close()
        Catch exExept As Exception
            ' An exception from the move or the tree rebuild is reported here and the dialog stays
            ' open.
            subErrorMessage("FormRename/btnOk_Click", exExept)
        End Try
    End Sub


    '//****************************************************************************************
    '///<summary>
    '///キャンセルボタン処理
    '///</summary>
    '///<param name="sender"></param>
    '///<param name="e"></param>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'ウィンドウを閉じる
        Me.Close()
    End Sub


    '//****************************************************************************************
    '///<summary>
    '///新規作成時の同名チェック
    '///</summary>
    '///<param name="strName">名前</param>
    '///<param name="strDir">フォルダ</param>
    '///<returns>ok:チェックOK ng:チェックNG</returns>
    '///<remarks></remarks>
    '//****************************************************************************************
    Private Function fncCheck(ByVal strName As String, ByVal strDir As String)
        ' Returns "ok" when nothing with that name exists in strDir and "ng" when a file or a
        ' folder does, since both checks are joined with a non-short-circuit Or.
        Dim strReturn As String = ""

        Try
            strReturn = "ok"
            If System.IO.File.Exists(strDir & "\" & strName) = True Or _
                    System.IO.Directory.Exists(strDir & "\" & strName) = True Then
                strReturn = "ng"
            End If

        Catch exExept As Exception
            subErrorMessage("FormRename/fncCheck", exExept)
        End Try

        Return strReturn
    End Function


End Class
