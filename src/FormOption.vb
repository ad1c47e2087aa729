''' <summary>
''' Runs the options dialog, which copies settings from the shared htConfig table into its controls
''' on load and writes them back only when OK passes validation. Controls act as the working copy
''' while the form is open: colours live in label BackColor values, numbers in text boxes and flags
''' in check boxes and radio buttons. The two reset buttons refill controls from htDefault but
''' change nothing in htConfig until OK is pressed. OK also calls into FormMain for some flags, then
''' runs ReflectIni(1), FormMain.subTreeView and SaveConfig. OK and Cancel both record the current
''' tab in intOptionLastTab, so the next opening starts on the same tab.
''' </summary>
Public Class FormOption

    Private Sub FormOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Restores the tab that was showing when the dialog last closed through OK or Cancel.
        TabControl1.SelectedIndex = intOptionLastTab

        '########## 全般 ##########
        ' 起動時のウィンドウの状態
        If htConfig("Window_Startup") = 1 Then
            ' Stored code 1 means maximised and 2 means minimised; any other value falls through
            ' to normal, matching the 0 that btnOk writes.
            rbWinMax.Checked = True
        ElseIf htConfig("Window_Startup") = 2 Then
            rbWinMin.Checked = True
        Else
            rbWinNormal.Checked = True
        End If

        ' タスクトレイに常駐
        chkTaskTray.Checked = False
        If htConfig("Task_Tray") = 1 Then
            chkTaskTray.Checked = True
        End If

        ' 記事の自動スクロール
        chkAutoScroll.Checked = False
        If htConfig("Auto_Scroll") = 1 Then
            chkAutoScroll.Checked = True
        End If

        ' 記事選択時にページを開く
        chkSelectOpen.Checked = False
        If htConfig("Select_Open") = 1 Then
            chkSelectOpen.Checked = True
        End If

        ' 外部ブラウザを使用する
        chkExternalBrowser.Checked = False
        If htConfig("ExtBrowser") = 1 Then
            chkExternalBrowser.Checked = True
        End If
        ' Calls the handler directly so the path box and browse button start out enabled or
        ' disabled to match the box; the path text is still empty at this point, so the handler's
        ' invalid-path guard cannot trigger here.
        Call chkExternalBrowser_CheckedChanged(Nothing, Nothing)

        ' 外部ブラウザのパス
        If htConfig("ExtBrowser_Path") <> "" Then
            ' An empty stored path leaves whatever text the box already holds.
            txtExternalBrowser.Text = htConfig("ExtBrowser_Path")
        End If

        ' 自動更新
        If htConfig("Auto_Update") = 1 Then
            ' Changing these radio buttons fires their CheckedChanged handlers, which enable
            ' txtUpdateMin only when automatic update is on.
            rbUpdateYes.Checked = True
            rbUpdateNo.Checked = False
        Else
            rbUpdateYes.Checked = False
            rbUpdateNo.Checked = True
        End If

        ' 更新間隔
        txtUpdateMin.Text = htConfig("Update_Interval")

        '########## 外観 ##########
        ' 色
        lblGridForeColor.BackColor = fncColorHexVb(htConfig("Grid_Fore_Color"))
        ' Each colour is read from htConfig through fncColorHexVb and parked in a label's
        ' BackColor; the click handlers edit that value and btnOk converts it back with
        ' fncColorVbHex.
        lblGridBackColor.BackColor = fncColorHexVb(htConfig("Grid_Back_Color"))
        lblGridSelForeColor.BackColor = fncColorHexVb(htConfig("Grid_Sel_Fore_Color"))
        lblGridSelBackColor.BackColor = fncColorHexVb(htConfig("Grid_Sel_Back_Color"))
        lblGridAltBackColor.BackColor = fncColorHexVb(htConfig("Grid_Alt_Back_Color"))

        ' 大きさ
        txtGridFontSize.Text = htConfig("Grid_Font_Size")
        txtGridRowHeight.Text = htConfig("Grid_Row_Height")
        txtTreeFontSize.Text = htConfig("Tree_Font_Size")
        txtTreeItemHeight.Text = htConfig("Tree_Item_Height")

        '########## ファイル ##########
        '保存ファイル名
        txtMhtFile.Text = htConfig("Mht_File")

        'スクリプト削除
        chkRemoveScript.Checked = False
        If htConfig("Mht_Remove_Script") = 1 Then
            chkRemoveScript.Checked = True
        End If

        'Iframe削除
        chkRemoveIframe.Checked = False
        If htConfig("Mht_Remove_Iframe") = 1 Then
            chkRemoveIframe.Checked = True
        End If

        '再帰的なファイル取得
        chkRecursive.Checked = False
        If htConfig("Mht_Recursive") = 1 Then
            chkRecursive.Checked = True
        End If

        '取得ファイルエラー表示を抑制
        chkSuppressError.Checked = False
        If htConfig("Mht_Suppress_Error") = 1 Then
            chkSuppressError.Checked = True
        End If

        'マークを付けるとHTMLを自動保存
        chkMarkHtml.Checked = False
        If htConfig("Mark_Html") = 1 Then
            chkMarkHtml.Checked = True
        End If

        'マークを付けるとMHTを自動保存
        chkMarkMht.Checked = False
        If htConfig("Mark_Mht") = 1 Then
            chkMarkMht.Checked = True
        End If

        '自動保存対象のマーク
        Dim arrField As String() = ("0/" + htConfig("Mht_Mark").ToString).Split("/"c)

        ' The stored mark list is slash-separated, and the leading "0/" shifts it so field 1 is
        ' mark 1. For example, "1/0/0/1/0" becomes "0/1/0/0/1/0", which checks marks 1 and 4. The
        ' stored value needs at least five fields. Clearing a box fires its CheckedChanged
        ' handler, which re-checks it if no other mark box is checked at that moment.
        chkMark1.Checked = False
        If arrField(1) = 1 Then
            chkMark1.Checked = True
        End If
        chkMark2.Checked = False
        If arrField(2) = 1 Then
            chkMark2.Checked = True
        End If
        chkMark3.Checked = False
        If arrField(3) = 1 Then
            chkMark3.Checked = True
        End If
        chkMark4.Checked = False
        If arrField(4) = 1 Then
            chkMark4.Checked = True
        End If
        chkMark5.Checked = False
        If arrField(5) = 1 Then
            chkMark5.Checked = True
        End If

    End Sub


    ''' <summary>
    ''' Validates first and leaves on the first failure with the offending tab shown and its box
    ''' focused, so nothing reaches htConfig unless all three checks pass.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Rejects an empty path only when the external browser is enabled.
        If chkExternalBrowser.Checked = True And txtExternalBrowser.Text = "" Then
            subErrMsg("外部ブラウザのパスを指定してください。")
            TabControl1.SelectedIndex = 0
            txtExternalBrowser.Focus()
            Exit Sub
        ElseIf txtExternalBrowser.Text <> "" And System.IO.File.Exists(txtExternalBrowser.Text) = False Then
            ' A non-empty path must name an existing file even when the external browser is
            ' switched off.
            subErrMsg("外部ブラウザのパスが間違っています。")
            TabControl1.SelectedIndex = 0
            txtExternalBrowser.Focus()
            Exit Sub
        ElseIf txtMhtFile.Text = "" Then
            subErrMsg("HTML/MHTファイルの命名規則を入力してください。")
            ' Tab index 2 holds the file naming controls; index 0 holds the browser controls.
            TabControl1.SelectedIndex = 2
            txtMhtFile.Focus()
            Exit Sub
        End If

        '########## 全般 ##########
        ' 起動時のウィンドウの状態
        If rbWinMax.Checked = True Then
            ' Mirrors the load mapping: maximised is stored as 1, minimised as 2 and normal as 0.
            htConfig("Window_Startup") = 1
        ElseIf rbWinMin.Checked = True Then
            htConfig("Window_Startup") = 2
        Else
            htConfig("Window_Startup") = 0
        End If

        ' タスクトレイに常駐
        htConfig("Task_Tray") = 0
        If chkTaskTray.Checked = True Then htConfig("Task_Tray") = 1

        ' 記事の自動スクロール
        htConfig("Auto_Scroll") = 0
        If chkAutoScroll.Checked = True Then htConfig("Auto_Scroll") = 1
        ' Each FormMain call runs right after its flag is written, so it receives the new 0 or 1
        ' value.
        Call FormMain.subAutoScroll(htConfig("Auto_Scroll"))

        ' 記事選択時にページを開く
        htConfig("Select_Open") = 0
        If chkSelectOpen.Checked = True Then htConfig("Select_Open") = 1
        Call FormMain.subSelectOpen(htConfig("Select_Open"))

        ' 外部ブラウザのパス
        htConfig("ExtBrowser_Path") = txtExternalBrowser.Text

        ' 外部ブラウザを使用する
        htConfig("ExtBrowser") = 0
        If chkExternalBrowser.Checked = True Then htConfig("ExtBrowser") = 1
        Call FormMain.subExternalBrowser(htConfig("ExtBrowser"))

        ' 自動更新
        htConfig("Auto_Update") = 0
        If rbUpdateYes.Checked = True Then htConfig("Auto_Update") = 1

        ' 更新間隔
        If Val(txtUpdateMin.Text) < 1 Then txtUpdateMin.Text = 1
        ' Val turns empty or non-numeric text into 0, so "", "abc" or "0" are all saved as 1; the
        ' box is corrected too, so the user sees the stored value.
        htConfig("Update_Interval") = txtUpdateMin.Text

        '########## 外観 ##########
        ' 色
        htConfig("Grid_Fore_Color") = fncColorVbHex(lblGridForeColor.BackColor)
        ' Converts the colours held in the label BackColor values back into the stored string
        ' form.
        htConfig("Grid_Back_Color") = fncColorVbHex(lblGridBackColor.BackColor)
        htConfig("Grid_Sel_Fore_Color") = fncColorVbHex(lblGridSelForeColor.BackColor)
        htConfig("Grid_Sel_Back_Color") = fncColorVbHex(lblGridSelBackColor.BackColor)
        htConfig("Grid_Alt_Back_Color") = fncColorVbHex(lblGridAltBackColor.BackColor)

        ' 大きさ
        If txtGridFontSize.Text = "" Then
            ' The size boxes share one rule: empty text takes the htDefault value and anything
            ' below the floor is raised to it. For example, "6" or "x" become 8 for the font
            ' sizes, while "3" becomes 5 for the row and item heights.
            txtGridFontSize.Text = htDefault("Grid_Font_Size")
        ElseIf Val(txtGridFontSize.Text) < 8 Then
            txtGridFontSize.Text = 8
        End If
        htConfig("Grid_Font_Size") = txtGridFontSize.Text

        If txtGridRowHeight.Text = "" Then
            txtGridRowHeight.Text = htDefault("Grid_Row_Height")
        ElseIf Val(txtGridRowHeight.Text) < 5 Then
            txtGridRowHeight.Text = 5
        End If
        htConfig("Grid_Row_Height") = txtGridRowHeight.Text

        If txtTreeFontSize.Text = "" Then
            txtTreeFontSize.Text = htDefault("Tree_Font_Size")
        ElseIf Val(txtTreeFontSize.Text) < 8 Then
            txtTreeFontSize.Text = 8
        End If
        htConfig("Tree_Font_Size") = txtTreeFontSize.Text

        If txtTreeItemHeight.Text = "" Then
            txtTreeItemHeight.Text = htDefault("Tree_Item_Height")
        ElseIf Val(txtTreeItemHeight.Text) < 5 Then
            txtTreeItemHeight.Text = 5
        End If
        htConfig("Tree_Item_Height") = txtTreeItemHeight.Text

        '########## ファイル ##########
        '保存ファイル名
        htConfig("Mht_File") = txtMhtFile.Text

        'スクリプト削除
        htConfig("Mht_Remove_Script") = 0
        If chkRemoveScript.Checked = True Then htConfig("Mht_Remove_Script") = 1

        'Iframe削除
        htConfig("Mht_Remove_Iframe") = 0
        If chkRemoveIframe.Checked = True Then htConfig("Mht_Remove_Iframe") = 1

        '再帰的なファイル取得
        htConfig("Mht_Recursive") = 0
        If chkRecursive.Checked = True Then htConfig("Mht_Recursive") = 1

        '取得ファイルエラー表示を抑制
        htConfig("Mht_Suppress_Error") = 0
        If chkSuppressError.Checked = True Then htConfig("Mht_Suppress_Error") = 1

        'マークを付けるとHTMLを自動保存
        htConfig("Mark_Html") = 0
        If chkMarkHtml.Checked = True Then htConfig("Mark_Html") = 1

        'マークを付けるとMHTを自動保存
        htConfig("Mark_Mht") = 0
        If chkMarkMht.Checked = True Then htConfig("Mark_Mht") = 1

        '自動保存対象のマーク
        htConfig("Mht_Mark") = fncCheckMark()

        ' 設定反映
        Call ReflectIni(1)
        ' These calls run only after every htConfig entry has been updated, and SaveConfig comes
        ' last.
        Call FormMain.subTreeView("", "")

        ' 設定を保存
        Call SaveConfig()

        ' Only reached after a successful save; a failed validation keeps the dialog open with the
        ' tab it switched to.
        intOptionLastTab = TabControl1.SelectedIndex
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the mark list in the same slash format that Load parses, with one 0 or 1 for each of
    ''' the five mark boxes in order.
    ''' </summary>
    Private Function fncCheckMark()

        Dim str As String = ""
        'マークのチェックON/OFF判定
        If chkMark1.Checked = True Then
            str = str + "1/"
        Else
            str = str + "0/"
        End If

        If chkMark2.Checked = True Then
            str = str + "1/"
        Else
            str = str + "0/"
        End If

        If chkMark3.Checked = True Then
            str = str + "1/"
        Else
            str = str + "0/"
        End If

        If chkMark4.Checked = True Then
            str = str + "1/"
        Else
            str = str + "0/"
        End If

        If chkMark5.Checked = True Then
            str = str + "1/"
        Else
            str = str + "0/"
        End If
        ' Removes the trailing slash added by the last append. For example, marks 2 and 5 checked
        ' give "0/1/0/0/1/" and return "0/1/0/0/1".
        Return str.Trim("/"c)

    End Function

    ''' <summary>
    ''' Shared by both update radio buttons, so the interval box always follows rbUpdateYes,
    ''' whichever button actually changed.
    ''' </summary>
    Private Sub rbUpdateYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUpdateYes.CheckedChanged

        If rbUpdateYes.Checked = True Then
            txtUpdateMin.Enabled = True
        Else
            txtUpdateMin.Enabled = False
        End If


    End Sub

    Private Sub rbUpdateNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUpdateNo.CheckedChanged
        ' Delegates to the Yes handler because both buttons' changes come down to the same enable
        ' rule.
        Call rbUpdateYes_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Closes without touching htConfig, so every edit made in the dialog is discarded, but the
        ' tab position is still remembered.
        intOptionLastTab = TabControl1.SelectedIndex
        Me.Close()

    End Sub

    Private Sub lblGridForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGridForeColor.Click

        ' A fresh dialog is created on each click and its Color is not preset, so it does not open
        ' on the label's current colour; cancelling leaves the label unchanged.
        Dim ColorDlg As New ColorDialog()

        If ColorDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblGridForeColor.BackColor = ColorDlg.Color
        End If

    End Sub

    Private Sub lblGridBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGridBackColor.Click
        Dim ColorDlg As New ColorDialog()

        If ColorDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblGridBackColor.BackColor = ColorDlg.Color
        End If

    End Sub

    Private Sub lblGridSelForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGridSelForeColor.Click

        Dim ColorDlg As New ColorDialog()

        If ColorDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblGridSelForeColor.BackColor = ColorDlg.Color
        End If

    End Sub

    Private Sub lblGridSelBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGridSelBackColor.Click
        Dim ColorDlg As New ColorDialog()

        If ColorDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblGridSelBackColor.BackColor = ColorDlg.Color
        End If

    End Sub

    Private Sub lblGridAltBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGridAltBackColor.Click
        Dim ColorDlg As New ColorDialog()

        If ColorDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblGridAltBackColor.BackColor = ColorDlg.Color
        End If

    End Sub
    Private Sub btnRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRef.Click

        ' Only fills the path box; the file is checked for existence later by btnOk and by the
        ' checkbox handler.
        Dim openFileDialog1 As New OpenFileDialog()
        Try
            ' 初期表示するフォルダを指定する
            openFileDialog1.InitialDirectory = "C:\Program Files"

            ' [ファイルの種類]に表示する選択肢を指定する
            openFileDialog1.Filter = "EXEファイル(*.exe)|*.exe|" & _
                "すべてのファイル(*.*)|*.*"

            ' [ファイルの種類]ではじめに選択されるものを指定する
            openFileDialog1.FilterIndex = 1

            ' タイトルを設定する
            openFileDialog1.Title = "外部ブラウザの指定"

            ' ダイアログを表示する
            Dim strPath As String
            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strPath = openFileDialog1.FileName
            Else
                ' Cancelling the dialog leaves the existing path text as it was.
                Exit Sub
            End If

            txtExternalBrowser.Text = strPath

        Catch ex As Exception
            ' Any failure is passed to subErrorMessage with this method's location string.
            Call subErrorMessage("FormOption/btnRef_Click", ex)
        End Try

    End Sub

    Private Sub chkMark1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMark1.CheckedChanged
        ' The mark handlers together keep at least one mark checked: when unchecking leaves
        ' "0/0/0/0/0", the box is re-checked. That re-check fires the handler again, which then
        ' sees a 1 and stops.
        If fncCheckMark() = "0/0/0/0/0" Then chkMark1.Checked = True
    End Sub

    Private Sub chkMark2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMark2.CheckedChanged
        If fncCheckMark() = "0/0/0/0/0" Then chkMark2.Checked = True
    End Sub

    Private Sub chkMark3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMark3.CheckedChanged
        If fncCheckMark() = "0/0/0/0/0" Then chkMark3.Checked = True
    End Sub

    Private Sub chkMark4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMark4.CheckedChanged
        If fncCheckMark() = "0/0/0/0/0" Then chkMark4.Checked = True
    End Sub

    Private Sub chkMark5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMark5.CheckedChanged
        If fncCheckMark() = "0/0/0/0/0" Then chkMark5.Checked = True
    End Sub

    ''' <summary>
    ''' Resets only the file tab controls from htDefault; the mark defaults are parsed exactly as in
    ''' Load, with the same "0/" offset.
    ''' </summary>
    Private Sub btnDefaultFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultFile.Click

        ' 保存ファイル名
        txtMhtFile.Text = htDefault("Mht_File")

        ' スクリプト削除
        chkRemoveScript.Checked = False
        If htDefault("Mht_Remove_Script") = 1 Then
            chkRemoveScript.Checked = True
        End If

        ' Iframe削除
        chkRemoveIframe.Checked = False
        If htDefault("Mht_Remove_Iframe") = 1 Then
            chkRemoveIframe.Checked = True
        End If

        ' 再帰的なファイル取得
        chkRecursive.Checked = False
        If htDefault("Mht_Recursive") = 1 Then
            chkRecursive.Checked = True
        End If

        ' 取得ファイルエラー表示を抑制
        chkSuppressError.Checked = False
        If htDefault("Mht_Suppress_Error") = 1 Then
            chkSuppressError.Checked = True
        End If

        ' マークを付けるとHTMLを自動保存
        chkMarkHtml.Checked = False
        If htDefault("Mark_Html") = 1 Then
            chkMarkHtml.Checked = True
        End If

        ' マークを付けるとMHTを自動保存
        chkMarkMht.Checked = False
        If htDefault("Mark_Mht") = 1 Then
            chkMarkMht.Checked = True
        End If

        ' 自動保存対象のマーク
        Dim arrField As String() = ("0/" + htDefault("Mht_Mark").ToString).Split("/"c)

        chkMark1.Checked = False
        If arrField(1) = 1 Then
            chkMark1.Checked = True
        End If
        chkMark2.Checked = False
        If arrField(2) = 1 Then
            chkMark2.Checked = True
        End If
        chkMark3.Checked = False
        If arrField(3) = 1 Then
            chkMark3.Checked = True
        End If
        chkMark4.Checked = False
        If arrField(4) = 1 Then
            chkMark4.Checked = True
        End If
        chkMark5.Checked = False
        If arrField(5) = 1 Then
            chkMark5.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Resets only the appearance tab; the colours go back into the label BackColor values through
    ''' the same fncColorHexVb conversion Load uses.
    ''' </summary>
    Private Sub btnDefaultAppearance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultAppearance.Click

        ' 記事一覧
        lblGridForeColor.BackColor = fncColorHexVb(htDefault("Grid_Fore_Color"))
        lblGridBackColor.BackColor = fncColorHexVb(htDefault("Grid_Back_Color"))
        lblGridSelForeColor.BackColor = fncColorHexVb(htDefault("Grid_Sel_Fore_Color"))
        lblGridSelBackColor.BackColor = fncColorHexVb(htDefault("Grid_Sel_Back_Color"))
        lblGridAltBackColor.BackColor = fncColorHexVb(htDefault("Grid_Alt_Back_Color"))

        txtGridFontSize.Text = htDefault("Grid_Font_Size")
        txtGridRowHeight.Text = htDefault("Grid_Row_Height")

        'サイト一覧
        txtTreeFontSize.Text = htDefault("Tree_Font_Size")
        txtTreeItemHeight.Text = htDefault("Tree_Item_Height")

    End Sub

    Private Sub chkExternalBrowser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExternalBrowser.CheckedChanged

        ' Refuses to switch the browser off while the path names a missing file. Re-checking the
        ' box fires this handler again, which now finds it checked and enables the controls. The
        ' outer call then reports the error and exits.
        If chkExternalBrowser.Checked = False And txtExternalBrowser.Text <> "" And System.IO.File.Exists(txtExternalBrowser.Text) = False Then
            chkExternalBrowser.Checked = True

            subErrMsg("外部ブラウザのパスが間違っています。")
            TabControl1.SelectedIndex = 0
            txtExternalBrowser.Focus()
            Exit Sub
        End If

        ' The path box and browse button are usable only while the external browser is enabled.
        If chkExternalBrowser.Checked = True Then
            txtExternalBrowser.Enabled = True
            btnRef.Enabled = True
        Else
            txtExternalBrowser.Enabled = False
            btnRef.Enabled = False
        End If

    End Sub

End Class
