<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOption
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.chkSelectOpen = New System.Windows.Forms.CheckBox
        Me.btnRef = New System.Windows.Forms.Button
        Me.txtExternalBrowser = New System.Windows.Forms.TextBox
        Me.chkTaskTray = New System.Windows.Forms.CheckBox
        Me.chkAutoScroll = New System.Windows.Forms.CheckBox
        Me.rbWinMin = New System.Windows.Forms.RadioButton
        Me.rbWinMax = New System.Windows.Forms.RadioButton
        Me.rbWinNormal = New System.Windows.Forms.RadioButton
        Me.lblWindowStartup = New System.Windows.Forms.Label
        Me.chkExternalBrowser = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtUpdateMin = New System.Windows.Forms.TextBox
        Me.rbUpdateNo = New System.Windows.Forms.RadioButton
        Me.rbUpdateYes = New System.Windows.Forms.RadioButton
        Me.lblAutoUpdate = New System.Windows.Forms.Label
        Me.lblMin = New System.Windows.Forms.Label
        Me.lblInterval = New System.Windows.Forms.Label
        Me.tabAppearance = New System.Windows.Forms.TabPage
        Me.btnDefaultAppearance = New System.Windows.Forms.Button
        Me.gbSite = New System.Windows.Forms.GroupBox
        Me.txtTreeItemHeight = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSiteItemHeight = New System.Windows.Forms.Label
        Me.txtTreeFontSize = New System.Windows.Forms.TextBox
        Me.lblUnit3 = New System.Windows.Forms.Label
        Me.lblSiteFontSize = New System.Windows.Forms.Label
        Me.gbKiji = New System.Windows.Forms.GroupBox
        Me.lblGridAltBackColor = New System.Windows.Forms.Label
        Me.lblGridSelBackColor = New System.Windows.Forms.Label
        Me.lblGridSelForeColor = New System.Windows.Forms.Label
        Me.lblGridBackColor = New System.Windows.Forms.Label
        Me.lblGridForeColor = New System.Windows.Forms.Label
        Me.txtGridRowHeight = New System.Windows.Forms.TextBox
        Me.txtGridFontSize = New System.Windows.Forms.TextBox
        Me.lblUnit2 = New System.Windows.Forms.Label
        Me.lblUnit1 = New System.Windows.Forms.Label
        Me.lblItemRowHeight = New System.Windows.Forms.Label
        Me.lblItemFontSize = New System.Windows.Forms.Label
        Me.lblTitleItemBackColor = New System.Windows.Forms.Label
        Me.lblTitleItemForeColor = New System.Windows.Forms.Label
        Me.lblTitleAltBackColor = New System.Windows.Forms.Label
        Me.lblTitleSelBackColor = New System.Windows.Forms.Label
        Me.lblTitleSelForeColor = New System.Windows.Forms.Label
        Me.tabFile = New System.Windows.Forms.TabPage
        Me.btnDefaultFile = New System.Windows.Forms.Button
        Me.lblMarkColor = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkMarkMht = New System.Windows.Forms.CheckBox
        Me.chkMarkHtml = New System.Windows.Forms.CheckBox
        Me.chkSuppressError = New System.Windows.Forms.CheckBox
        Me.chkRemoveIframe = New System.Windows.Forms.CheckBox
        Me.chkRecursive = New System.Windows.Forms.CheckBox
        Me.chkRemoveScript = New System.Windows.Forms.CheckBox
        Me.txtMhtExp = New System.Windows.Forms.TextBox
        Me.txtMhtFile = New System.Windows.Forms.TextBox
        Me.lblMhtFile = New System.Windows.Forms.Label
        Me.chkMark5 = New System.Windows.Forms.CheckBox
        Me.chkMark4 = New System.Windows.Forms.CheckBox
        Me.chkMark3 = New System.Windows.Forms.CheckBox
        Me.chkMark2 = New System.Windows.Forms.CheckBox
        Me.chkMark1 = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabAppearance.SuspendLayout()
        Me.gbSite.SuspendLayout()
        Me.gbKiji.SuspendLayout()
        Me.tabFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.Location = New System.Drawing.Point(104, 344)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(60, 24)
        Me.btnOk.TabIndex = 100
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(167, 344)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 101
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabAppearance)
        Me.TabControl1.Controls.Add(Me.tabFile)
        Me.TabControl1.Location = New System.Drawing.Point(8, 9)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(312, 326)
        Me.TabControl1.TabIndex = 0
        '
        'tabGeneral
        '
        Me.tabGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabGeneral.Controls.Add(Me.chkSelectOpen)
        Me.tabGeneral.Controls.Add(Me.btnRef)
        Me.tabGeneral.Controls.Add(Me.txtExternalBrowser)
        Me.tabGeneral.Controls.Add(Me.chkTaskTray)
        Me.tabGeneral.Controls.Add(Me.chkAutoScroll)
        Me.tabGeneral.Controls.Add(Me.rbWinMin)
        Me.tabGeneral.Controls.Add(Me.rbWinMax)
        Me.tabGeneral.Controls.Add(Me.rbWinNormal)
        Me.tabGeneral.Controls.Add(Me.lblWindowStartup)
        Me.tabGeneral.Controls.Add(Me.chkExternalBrowser)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 21)
        Me.tabGeneral.Margin = New System.Windows.Forms.Padding(2)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(2)
        Me.tabGeneral.Size = New System.Drawing.Size(304, 301)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "全般"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'chkSelectOpen
        '
        Me.chkSelectOpen.AutoSize = True
        Me.chkSelectOpen.Location = New System.Drawing.Point(14, 132)
        Me.chkSelectOpen.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSelectOpen.Name = "chkSelectOpen"
        Me.chkSelectOpen.Size = New System.Drawing.Size(150, 16)
        Me.chkSelectOpen.TabIndex = 57
        Me.chkSelectOpen.Text = "記事選択時にページを開く"
        Me.chkSelectOpen.UseVisualStyleBackColor = True
        '
        'btnRef
        '
        Me.btnRef.Location = New System.Drawing.Point(251, 170)
        Me.btnRef.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(44, 21)
        Me.btnRef.TabIndex = 56
        Me.btnRef.Text = "参照"
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'txtExternalBrowser
        '
        Me.txtExternalBrowser.Location = New System.Drawing.Point(28, 172)
        Me.txtExternalBrowser.Margin = New System.Windows.Forms.Padding(2)
        Me.txtExternalBrowser.Name = "txtExternalBrowser"
        Me.txtExternalBrowser.Size = New System.Drawing.Size(219, 19)
        Me.txtExternalBrowser.TabIndex = 55
        '
        'chkTaskTray
        '
        Me.chkTaskTray.AutoSize = True
        Me.chkTaskTray.Location = New System.Drawing.Point(14, 92)
        Me.chkTaskTray.Margin = New System.Windows.Forms.Padding(2)
        Me.chkTaskTray.Name = "chkTaskTray"
        Me.chkTaskTray.Size = New System.Drawing.Size(127, 16)
        Me.chkTaskTray.TabIndex = 54
        Me.chkTaskTray.Text = "タスクトレイに常駐する"
        Me.chkTaskTray.UseVisualStyleBackColor = True
        '
        'chkAutoScroll
        '
        Me.chkAutoScroll.AutoSize = True
        Me.chkAutoScroll.Location = New System.Drawing.Point(14, 112)
        Me.chkAutoScroll.Margin = New System.Windows.Forms.Padding(2)
        Me.chkAutoScroll.Name = "chkAutoScroll"
        Me.chkAutoScroll.Size = New System.Drawing.Size(152, 16)
        Me.chkAutoScroll.TabIndex = 53
        Me.chkAutoScroll.Text = "記事一覧の自動スクロール"
        Me.chkAutoScroll.UseVisualStyleBackColor = True
        '
        'rbWinMin
        '
        Me.rbWinMin.AutoSize = True
        Me.rbWinMin.Location = New System.Drawing.Point(28, 70)
        Me.rbWinMin.Margin = New System.Windows.Forms.Padding(2)
        Me.rbWinMin.Name = "rbWinMin"
        Me.rbWinMin.Size = New System.Drawing.Size(59, 16)
        Me.rbWinMin.TabIndex = 52
        Me.rbWinMin.Text = "最小化"
        Me.rbWinMin.UseVisualStyleBackColor = True
        '
        'rbWinMax
        '
        Me.rbWinMax.AutoSize = True
        Me.rbWinMax.Location = New System.Drawing.Point(28, 50)
        Me.rbWinMax.Margin = New System.Windows.Forms.Padding(2)
        Me.rbWinMax.Name = "rbWinMax"
        Me.rbWinMax.Size = New System.Drawing.Size(59, 16)
        Me.rbWinMax.TabIndex = 51
        Me.rbWinMax.Text = "最大化"
        Me.rbWinMax.UseVisualStyleBackColor = True
        '
        'rbWinNormal
        '
        Me.rbWinNormal.AutoSize = True
        Me.rbWinNormal.Checked = True
        Me.rbWinNormal.Location = New System.Drawing.Point(28, 30)
        Me.rbWinNormal.Margin = New System.Windows.Forms.Padding(2)
        Me.rbWinNormal.Name = "rbWinNormal"
        Me.rbWinNormal.Size = New System.Drawing.Size(76, 16)
        Me.rbWinNormal.TabIndex = 50
        Me.rbWinNormal.TabStop = True
        Me.rbWinNormal.Text = "通常サイズ"
        Me.rbWinNormal.UseVisualStyleBackColor = True
        '
        'lblWindowStartup
        '
        Me.lblWindowStartup.AutoSize = True
        Me.lblWindowStartup.Location = New System.Drawing.Point(11, 11)
        Me.lblWindowStartup.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWindowStartup.Name = "lblWindowStartup"
        Me.lblWindowStartup.Size = New System.Drawing.Size(128, 12)
        Me.lblWindowStartup.TabIndex = 49
        Me.lblWindowStartup.Text = "起動時のウィンドウの状態"
        '
        'chkExternalBrowser
        '
        Me.chkExternalBrowser.AutoSize = True
        Me.chkExternalBrowser.Location = New System.Drawing.Point(14, 152)
        Me.chkExternalBrowser.Margin = New System.Windows.Forms.Padding(2)
        Me.chkExternalBrowser.Name = "chkExternalBrowser"
        Me.chkExternalBrowser.Size = New System.Drawing.Size(136, 16)
        Me.chkExternalBrowser.TabIndex = 48
        Me.chkExternalBrowser.Text = "外部ブラウザを指定する"
        Me.chkExternalBrowser.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtUpdateMin)
        Me.GroupBox1.Controls.Add(Me.rbUpdateNo)
        Me.GroupBox1.Controls.Add(Me.rbUpdateYes)
        Me.GroupBox1.Controls.Add(Me.lblAutoUpdate)
        Me.GroupBox1.Controls.Add(Me.lblMin)
        Me.GroupBox1.Controls.Add(Me.lblInterval)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 198)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(281, 72)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "すべて更新"
        '
        'txtUpdateMin
        '
        Me.txtUpdateMin.Enabled = False
        Me.txtUpdateMin.Location = New System.Drawing.Point(75, 39)
        Me.txtUpdateMin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUpdateMin.MaxLength = 1000
        Me.txtUpdateMin.Name = "txtUpdateMin"
        Me.txtUpdateMin.Size = New System.Drawing.Size(38, 19)
        Me.txtUpdateMin.TabIndex = 53
        '
        'rbUpdateNo
        '
        Me.rbUpdateNo.AutoSize = True
        Me.rbUpdateNo.Checked = True
        Me.rbUpdateNo.Location = New System.Drawing.Point(116, 18)
        Me.rbUpdateNo.Margin = New System.Windows.Forms.Padding(2)
        Me.rbUpdateNo.Name = "rbUpdateNo"
        Me.rbUpdateNo.Size = New System.Drawing.Size(42, 16)
        Me.rbUpdateNo.TabIndex = 52
        Me.rbUpdateNo.TabStop = True
        Me.rbUpdateNo.Text = "なし"
        Me.rbUpdateNo.UseVisualStyleBackColor = True
        '
        'rbUpdateYes
        '
        Me.rbUpdateYes.AutoSize = True
        Me.rbUpdateYes.Location = New System.Drawing.Point(75, 18)
        Me.rbUpdateYes.Margin = New System.Windows.Forms.Padding(2)
        Me.rbUpdateYes.Name = "rbUpdateYes"
        Me.rbUpdateYes.Size = New System.Drawing.Size(41, 16)
        Me.rbUpdateYes.TabIndex = 51
        Me.rbUpdateYes.TabStop = True
        Me.rbUpdateYes.Text = "あり"
        Me.rbUpdateYes.UseVisualStyleBackColor = True
        '
        'lblAutoUpdate
        '
        Me.lblAutoUpdate.AutoSize = True
        Me.lblAutoUpdate.Location = New System.Drawing.Point(13, 19)
        Me.lblAutoUpdate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAutoUpdate.Name = "lblAutoUpdate"
        Me.lblAutoUpdate.Size = New System.Drawing.Size(53, 12)
        Me.lblAutoUpdate.TabIndex = 56
        Me.lblAutoUpdate.Text = "自動更新"
        '
        'lblMin
        '
        Me.lblMin.AutoSize = True
        Me.lblMin.Location = New System.Drawing.Point(112, 43)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(17, 12)
        Me.lblMin.TabIndex = 55
        Me.lblMin.Text = "分"
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(13, 42)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(53, 12)
        Me.lblInterval.TabIndex = 54
        Me.lblInterval.Text = "更新間隔"
        '
        'tabAppearance
        '
        Me.tabAppearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabAppearance.Controls.Add(Me.btnDefaultAppearance)
        Me.tabAppearance.Controls.Add(Me.gbSite)
        Me.tabAppearance.Controls.Add(Me.gbKiji)
        Me.tabAppearance.Location = New System.Drawing.Point(4, 21)
        Me.tabAppearance.Margin = New System.Windows.Forms.Padding(2)
        Me.tabAppearance.Name = "tabAppearance"
        Me.tabAppearance.Padding = New System.Windows.Forms.Padding(2)
        Me.tabAppearance.Size = New System.Drawing.Size(304, 301)
        Me.tabAppearance.TabIndex = 1
        Me.tabAppearance.Text = "外観"
        Me.tabAppearance.UseVisualStyleBackColor = True
        '
        'btnDefaultAppearance
        '
        Me.btnDefaultAppearance.Location = New System.Drawing.Point(203, 273)
        Me.btnDefaultAppearance.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDefaultAppearance.Name = "btnDefaultAppearance"
        Me.btnDefaultAppearance.Size = New System.Drawing.Size(92, 21)
        Me.btnDefaultAppearance.TabIndex = 60
        Me.btnDefaultAppearance.Text = "初期設定に戻す"
        Me.btnDefaultAppearance.UseVisualStyleBackColor = True
        '
        'gbSite
        '
        Me.gbSite.Controls.Add(Me.txtTreeItemHeight)
        Me.gbSite.Controls.Add(Me.Label1)
        Me.gbSite.Controls.Add(Me.lblSiteItemHeight)
        Me.gbSite.Controls.Add(Me.txtTreeFontSize)
        Me.gbSite.Controls.Add(Me.lblUnit3)
        Me.gbSite.Controls.Add(Me.lblSiteFontSize)
        Me.gbSite.Location = New System.Drawing.Point(4, 204)
        Me.gbSite.Margin = New System.Windows.Forms.Padding(2)
        Me.gbSite.Name = "gbSite"
        Me.gbSite.Padding = New System.Windows.Forms.Padding(2)
        Me.gbSite.Size = New System.Drawing.Size(298, 94)
        Me.gbSite.TabIndex = 45
        Me.gbSite.TabStop = False
        Me.gbSite.Text = "サイト一覧"
        '
        'txtTreeItemHeight
        '
        Me.txtTreeItemHeight.Location = New System.Drawing.Point(127, 44)
        Me.txtTreeItemHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTreeItemHeight.MaxLength = 1000
        Me.txtTreeItemHeight.Name = "txtTreeItemHeight"
        Me.txtTreeItemHeight.Size = New System.Drawing.Size(32, 19)
        Me.txtTreeItemHeight.TabIndex = 58
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(158, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "pixel"
        '
        'lblSiteItemHeight
        '
        Me.lblSiteItemHeight.AutoSize = True
        Me.lblSiteItemHeight.Location = New System.Drawing.Point(10, 46)
        Me.lblSiteItemHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteItemHeight.Name = "lblSiteItemHeight"
        Me.lblSiteItemHeight.Size = New System.Drawing.Size(47, 12)
        Me.lblSiteItemHeight.TabIndex = 59
        Me.lblSiteItemHeight.Text = "行の高さ"
        '
        'txtTreeFontSize
        '
        Me.txtTreeFontSize.Location = New System.Drawing.Point(127, 22)
        Me.txtTreeFontSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTreeFontSize.MaxLength = 1000
        Me.txtTreeFontSize.Name = "txtTreeFontSize"
        Me.txtTreeFontSize.Size = New System.Drawing.Size(32, 19)
        Me.txtTreeFontSize.TabIndex = 8
        '
        'lblUnit3
        '
        Me.lblUnit3.AutoSize = True
        Me.lblUnit3.Location = New System.Drawing.Point(158, 24)
        Me.lblUnit3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit3.Name = "lblUnit3"
        Me.lblUnit3.Size = New System.Drawing.Size(15, 12)
        Me.lblUnit3.TabIndex = 57
        Me.lblUnit3.Text = "pt"
        '
        'lblSiteFontSize
        '
        Me.lblSiteFontSize.AutoSize = True
        Me.lblSiteFontSize.Location = New System.Drawing.Point(10, 24)
        Me.lblSiteFontSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteFontSize.Name = "lblSiteFontSize"
        Me.lblSiteFontSize.Size = New System.Drawing.Size(77, 12)
        Me.lblSiteFontSize.TabIndex = 41
        Me.lblSiteFontSize.Text = "フォントの大きさ"
        '
        'gbKiji
        '
        Me.gbKiji.Controls.Add(Me.lblGridAltBackColor)
        Me.gbKiji.Controls.Add(Me.lblGridSelBackColor)
        Me.gbKiji.Controls.Add(Me.lblGridSelForeColor)
        Me.gbKiji.Controls.Add(Me.lblGridBackColor)
        Me.gbKiji.Controls.Add(Me.lblGridForeColor)
        Me.gbKiji.Controls.Add(Me.txtGridRowHeight)
        Me.gbKiji.Controls.Add(Me.txtGridFontSize)
        Me.gbKiji.Controls.Add(Me.lblUnit2)
        Me.gbKiji.Controls.Add(Me.lblUnit1)
        Me.gbKiji.Controls.Add(Me.lblItemRowHeight)
        Me.gbKiji.Controls.Add(Me.lblItemFontSize)
        Me.gbKiji.Controls.Add(Me.lblTitleItemBackColor)
        Me.gbKiji.Controls.Add(Me.lblTitleItemForeColor)
        Me.gbKiji.Controls.Add(Me.lblTitleAltBackColor)
        Me.gbKiji.Controls.Add(Me.lblTitleSelBackColor)
        Me.gbKiji.Controls.Add(Me.lblTitleSelForeColor)
        Me.gbKiji.Location = New System.Drawing.Point(4, 9)
        Me.gbKiji.Margin = New System.Windows.Forms.Padding(2)
        Me.gbKiji.Name = "gbKiji"
        Me.gbKiji.Padding = New System.Windows.Forms.Padding(2)
        Me.gbKiji.Size = New System.Drawing.Size(298, 190)
        Me.gbKiji.TabIndex = 44
        Me.gbKiji.TabStop = False
        Me.gbKiji.Text = "記事一覧"
        '
        'lblGridAltBackColor
        '
        Me.lblGridAltBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblGridAltBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGridAltBackColor.Location = New System.Drawing.Point(127, 110)
        Me.lblGridAltBackColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGridAltBackColor.Name = "lblGridAltBackColor"
        Me.lblGridAltBackColor.Size = New System.Drawing.Size(25, 17)
        Me.lblGridAltBackColor.TabIndex = 5
        '
        'lblGridSelBackColor
        '
        Me.lblGridSelBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblGridSelBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGridSelBackColor.Location = New System.Drawing.Point(127, 88)
        Me.lblGridSelBackColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGridSelBackColor.Name = "lblGridSelBackColor"
        Me.lblGridSelBackColor.Size = New System.Drawing.Size(25, 17)
        Me.lblGridSelBackColor.TabIndex = 4
        '
        'lblGridSelForeColor
        '
        Me.lblGridSelForeColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblGridSelForeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGridSelForeColor.Location = New System.Drawing.Point(127, 66)
        Me.lblGridSelForeColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGridSelForeColor.Name = "lblGridSelForeColor"
        Me.lblGridSelForeColor.Size = New System.Drawing.Size(25, 17)
        Me.lblGridSelForeColor.TabIndex = 3
        '
        'lblGridBackColor
        '
        Me.lblGridBackColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblGridBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGridBackColor.Location = New System.Drawing.Point(127, 42)
        Me.lblGridBackColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGridBackColor.Name = "lblGridBackColor"
        Me.lblGridBackColor.Size = New System.Drawing.Size(25, 17)
        Me.lblGridBackColor.TabIndex = 2
        '
        'lblGridForeColor
        '
        Me.lblGridForeColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblGridForeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGridForeColor.Location = New System.Drawing.Point(127, 20)
        Me.lblGridForeColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGridForeColor.Name = "lblGridForeColor"
        Me.lblGridForeColor.Size = New System.Drawing.Size(25, 17)
        Me.lblGridForeColor.TabIndex = 1
        '
        'txtGridRowHeight
        '
        Me.txtGridRowHeight.Location = New System.Drawing.Point(127, 155)
        Me.txtGridRowHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtGridRowHeight.MaxLength = 1000
        Me.txtGridRowHeight.Name = "txtGridRowHeight"
        Me.txtGridRowHeight.Size = New System.Drawing.Size(32, 19)
        Me.txtGridRowHeight.TabIndex = 7
        '
        'txtGridFontSize
        '
        Me.txtGridFontSize.Location = New System.Drawing.Point(127, 133)
        Me.txtGridFontSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtGridFontSize.MaxLength = 1000
        Me.txtGridFontSize.Name = "txtGridFontSize"
        Me.txtGridFontSize.Size = New System.Drawing.Size(32, 19)
        Me.txtGridFontSize.TabIndex = 6
        '
        'lblUnit2
        '
        Me.lblUnit2.AutoSize = True
        Me.lblUnit2.Location = New System.Drawing.Point(158, 158)
        Me.lblUnit2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit2.Name = "lblUnit2"
        Me.lblUnit2.Size = New System.Drawing.Size(29, 12)
        Me.lblUnit2.TabIndex = 57
        Me.lblUnit2.Text = "pixel"
        '
        'lblUnit1
        '
        Me.lblUnit1.AutoSize = True
        Me.lblUnit1.Location = New System.Drawing.Point(158, 135)
        Me.lblUnit1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit1.Name = "lblUnit1"
        Me.lblUnit1.Size = New System.Drawing.Size(15, 12)
        Me.lblUnit1.TabIndex = 56
        Me.lblUnit1.Text = "pt"
        '
        'lblItemRowHeight
        '
        Me.lblItemRowHeight.AutoSize = True
        Me.lblItemRowHeight.Location = New System.Drawing.Point(10, 158)
        Me.lblItemRowHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblItemRowHeight.Name = "lblItemRowHeight"
        Me.lblItemRowHeight.Size = New System.Drawing.Size(47, 12)
        Me.lblItemRowHeight.TabIndex = 49
        Me.lblItemRowHeight.Text = "行の高さ"
        '
        'lblItemFontSize
        '
        Me.lblItemFontSize.AutoSize = True
        Me.lblItemFontSize.Location = New System.Drawing.Point(9, 135)
        Me.lblItemFontSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblItemFontSize.Name = "lblItemFontSize"
        Me.lblItemFontSize.Size = New System.Drawing.Size(77, 12)
        Me.lblItemFontSize.TabIndex = 48
        Me.lblItemFontSize.Text = "フォントの大きさ"
        '
        'lblTitleItemBackColor
        '
        Me.lblTitleItemBackColor.AutoSize = True
        Me.lblTitleItemBackColor.Location = New System.Drawing.Point(10, 45)
        Me.lblTitleItemBackColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleItemBackColor.Name = "lblTitleItemBackColor"
        Me.lblTitleItemBackColor.Size = New System.Drawing.Size(41, 12)
        Me.lblTitleItemBackColor.TabIndex = 47
        Me.lblTitleItemBackColor.Text = "背景色"
        '
        'lblTitleItemForeColor
        '
        Me.lblTitleItemForeColor.AutoSize = True
        Me.lblTitleItemForeColor.Location = New System.Drawing.Point(10, 22)
        Me.lblTitleItemForeColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleItemForeColor.Name = "lblTitleItemForeColor"
        Me.lblTitleItemForeColor.Size = New System.Drawing.Size(41, 12)
        Me.lblTitleItemForeColor.TabIndex = 46
        Me.lblTitleItemForeColor.Text = "文字色"
        '
        'lblTitleAltBackColor
        '
        Me.lblTitleAltBackColor.AutoSize = True
        Me.lblTitleAltBackColor.Location = New System.Drawing.Point(10, 113)
        Me.lblTitleAltBackColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleAltBackColor.Name = "lblTitleAltBackColor"
        Me.lblTitleAltBackColor.Size = New System.Drawing.Size(87, 12)
        Me.lblTitleAltBackColor.TabIndex = 45
        Me.lblTitleAltBackColor.Text = "偶数行の背景色"
        '
        'lblTitleSelBackColor
        '
        Me.lblTitleSelBackColor.AutoSize = True
        Me.lblTitleSelBackColor.Location = New System.Drawing.Point(10, 90)
        Me.lblTitleSelBackColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleSelBackColor.Name = "lblTitleSelBackColor"
        Me.lblTitleSelBackColor.Size = New System.Drawing.Size(101, 12)
        Me.lblTitleSelBackColor.TabIndex = 44
        Me.lblTitleSelBackColor.Text = "カーソル行の背景色"
        '
        'lblTitleSelForeColor
        '
        Me.lblTitleSelForeColor.AutoSize = True
        Me.lblTitleSelForeColor.Location = New System.Drawing.Point(10, 67)
        Me.lblTitleSelForeColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleSelForeColor.Name = "lblTitleSelForeColor"
        Me.lblTitleSelForeColor.Size = New System.Drawing.Size(101, 12)
        Me.lblTitleSelForeColor.TabIndex = 43
        Me.lblTitleSelForeColor.Text = "カーソル行の文字色"
        '
        'tabFile
        '
        Me.tabFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabFile.Controls.Add(Me.btnDefaultFile)
        Me.tabFile.Controls.Add(Me.lblMarkColor)
        Me.tabFile.Controls.Add(Me.Label2)
        Me.tabFile.Controls.Add(Me.chkMarkMht)
        Me.tabFile.Controls.Add(Me.chkMarkHtml)
        Me.tabFile.Controls.Add(Me.chkSuppressError)
        Me.tabFile.Controls.Add(Me.chkRemoveIframe)
        Me.tabFile.Controls.Add(Me.chkRecursive)
        Me.tabFile.Controls.Add(Me.chkRemoveScript)
        Me.tabFile.Controls.Add(Me.txtMhtExp)
        Me.tabFile.Controls.Add(Me.txtMhtFile)
        Me.tabFile.Controls.Add(Me.lblMhtFile)
        Me.tabFile.Controls.Add(Me.chkMark5)
        Me.tabFile.Controls.Add(Me.chkMark4)
        Me.tabFile.Controls.Add(Me.chkMark3)
        Me.tabFile.Controls.Add(Me.chkMark2)
        Me.tabFile.Controls.Add(Me.chkMark1)
        Me.tabFile.Location = New System.Drawing.Point(4, 21)
        Me.tabFile.Margin = New System.Windows.Forms.Padding(2)
        Me.tabFile.Name = "tabFile"
        Me.tabFile.Padding = New System.Windows.Forms.Padding(2)
        Me.tabFile.Size = New System.Drawing.Size(304, 301)
        Me.tabFile.TabIndex = 2
        Me.tabFile.Text = "ファイル"
        Me.tabFile.UseVisualStyleBackColor = True
        '
        'btnDefaultFile
        '
        Me.btnDefaultFile.Location = New System.Drawing.Point(203, 273)
        Me.btnDefaultFile.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDefaultFile.Name = "btnDefaultFile"
        Me.btnDefaultFile.Size = New System.Drawing.Size(92, 21)
        Me.btnDefaultFile.TabIndex = 59
        Me.btnDefaultFile.Text = "初期設定に戻す"
        Me.btnDefaultFile.UseVisualStyleBackColor = True
        '
        'lblMarkColor
        '
        Me.lblMarkColor.AutoSize = True
        Me.lblMarkColor.Location = New System.Drawing.Point(25, 257)
        Me.lblMarkColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMarkColor.Name = "lblMarkColor"
        Me.lblMarkColor.Size = New System.Drawing.Size(114, 12)
        Me.lblMarkColor.TabIndex = 58
        Me.lblMarkColor.Text = "自動保存対象のマーク"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 12)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = ".html/.mht"
        '
        'chkMarkMht
        '
        Me.chkMarkMht.AutoSize = True
        Me.chkMarkMht.Location = New System.Drawing.Point(10, 234)
        Me.chkMarkMht.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMarkMht.Name = "chkMarkMht"
        Me.chkMarkMht.Size = New System.Drawing.Size(214, 16)
        Me.chkMarkMht.TabIndex = 50
        Me.chkMarkMht.Text = "マークを付けるとMHTファイルを自動保存"
        Me.chkMarkMht.UseVisualStyleBackColor = True
        '
        'chkMarkHtml
        '
        Me.chkMarkHtml.AutoSize = True
        Me.chkMarkHtml.Location = New System.Drawing.Point(10, 214)
        Me.chkMarkHtml.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMarkHtml.Name = "chkMarkHtml"
        Me.chkMarkHtml.Size = New System.Drawing.Size(220, 16)
        Me.chkMarkHtml.TabIndex = 49
        Me.chkMarkHtml.Text = "マークを付けるとHTMLファイルを自動保存"
        Me.chkMarkHtml.UseVisualStyleBackColor = True
        '
        'chkSuppressError
        '
        Me.chkSuppressError.AutoSize = True
        Me.chkSuppressError.Location = New System.Drawing.Point(10, 194)
        Me.chkSuppressError.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSuppressError.Name = "chkSuppressError"
        Me.chkSuppressError.Size = New System.Drawing.Size(243, 16)
        Me.chkSuppressError.TabIndex = 48
        Me.chkSuppressError.Text = "ファイル取得時のエラーメッセージの表示を抑制"
        Me.chkSuppressError.UseVisualStyleBackColor = True
        '
        'chkRemoveIframe
        '
        Me.chkRemoveIframe.AutoSize = True
        Me.chkRemoveIframe.Location = New System.Drawing.Point(10, 154)
        Me.chkRemoveIframe.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRemoveIframe.Name = "chkRemoveIframe"
        Me.chkRemoveIframe.Size = New System.Drawing.Size(116, 16)
        Me.chkRemoveIframe.TabIndex = 47
        Me.chkRemoveIframe.Text = "IFRAMEタグを削除"
        Me.chkRemoveIframe.UseVisualStyleBackColor = True
        '
        'chkRecursive
        '
        Me.chkRecursive.AutoSize = True
        Me.chkRecursive.Location = New System.Drawing.Point(10, 174)
        Me.chkRecursive.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRecursive.Name = "chkRecursive"
        Me.chkRecursive.Size = New System.Drawing.Size(128, 16)
        Me.chkRecursive.TabIndex = 46
        Me.chkRecursive.Text = "再帰的なファイル取得"
        Me.chkRecursive.UseVisualStyleBackColor = True
        '
        'chkRemoveScript
        '
        Me.chkRemoveScript.AutoSize = True
        Me.chkRemoveScript.Location = New System.Drawing.Point(10, 134)
        Me.chkRemoveScript.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRemoveScript.Name = "chkRemoveScript"
        Me.chkRemoveScript.Size = New System.Drawing.Size(114, 16)
        Me.chkRemoveScript.TabIndex = 45
        Me.chkRemoveScript.Text = "SCRIPTタグを削除"
        Me.chkRemoveScript.UseVisualStyleBackColor = True
        '
        'txtMhtExp
        '
        Me.txtMhtExp.Location = New System.Drawing.Point(10, 53)
        Me.txtMhtExp.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMhtExp.MaxLength = 1000
        Me.txtMhtExp.Multiline = True
        Me.txtMhtExp.Name = "txtMhtExp"
        Me.txtMhtExp.ReadOnly = True
        Me.txtMhtExp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMhtExp.Size = New System.Drawing.Size(286, 75)
        Me.txtMhtExp.TabIndex = 44
        Me.txtMhtExp.Text = "[t] .......... タイトル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[d] .......... 記事の日付" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[s] .......... サイト名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m] ......" & _
            ".... マーク番号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[a] .......... 作者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[c] .......... カテゴリー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[n] .......... 今日の日付"
        '
        'txtMhtFile
        '
        Me.txtMhtFile.Location = New System.Drawing.Point(10, 30)
        Me.txtMhtFile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMhtFile.MaxLength = 1000
        Me.txtMhtFile.Name = "txtMhtFile"
        Me.txtMhtFile.Size = New System.Drawing.Size(228, 19)
        Me.txtMhtFile.TabIndex = 42
        '
        'lblMhtFile
        '
        Me.lblMhtFile.AutoSize = True
        Me.lblMhtFile.Location = New System.Drawing.Point(12, 16)
        Me.lblMhtFile.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMhtFile.Name = "lblMhtFile"
        Me.lblMhtFile.Size = New System.Drawing.Size(157, 12)
        Me.lblMhtFile.TabIndex = 43
        Me.lblMhtFile.Text = "HTML/MHTファイルの命名規則"
        '
        'chkMark5
        '
        Me.chkMark5.Image = CType(resources.GetObject("chkMark5.Image"), System.Drawing.Image)
        Me.chkMark5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkMark5.Location = New System.Drawing.Point(162, 278)
        Me.chkMark5.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMark5.Name = "chkMark5"
        Me.chkMark5.Size = New System.Drawing.Size(32, 18)
        Me.chkMark5.TabIndex = 56
        Me.chkMark5.UseVisualStyleBackColor = True
        '
        'chkMark4
        '
        Me.chkMark4.Image = CType(resources.GetObject("chkMark4.Image"), System.Drawing.Image)
        Me.chkMark4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkMark4.Location = New System.Drawing.Point(128, 278)
        Me.chkMark4.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMark4.Name = "chkMark4"
        Me.chkMark4.Size = New System.Drawing.Size(32, 18)
        Me.chkMark4.TabIndex = 55
        Me.chkMark4.UseVisualStyleBackColor = True
        '
        'chkMark3
        '
        Me.chkMark3.Image = CType(resources.GetObject("chkMark3.Image"), System.Drawing.Image)
        Me.chkMark3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkMark3.Location = New System.Drawing.Point(94, 278)
        Me.chkMark3.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMark3.Name = "chkMark3"
        Me.chkMark3.Size = New System.Drawing.Size(32, 18)
        Me.chkMark3.TabIndex = 54
        Me.chkMark3.UseVisualStyleBackColor = True
        '
        'chkMark2
        '
        Me.chkMark2.Image = CType(resources.GetObject("chkMark2.Image"), System.Drawing.Image)
        Me.chkMark2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkMark2.Location = New System.Drawing.Point(60, 278)
        Me.chkMark2.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMark2.Name = "chkMark2"
        Me.chkMark2.Size = New System.Drawing.Size(32, 18)
        Me.chkMark2.TabIndex = 53
        Me.chkMark2.UseVisualStyleBackColor = True
        '
        'chkMark1
        '
        Me.chkMark1.Image = CType(resources.GetObject("chkMark1.Image"), System.Drawing.Image)
        Me.chkMark1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkMark1.Location = New System.Drawing.Point(26, 278)
        Me.chkMark1.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMark1.Name = "chkMark1"
        Me.chkMark1.Size = New System.Drawing.Size(32, 18)
        Me.chkMark1.TabIndex = 52
        Me.chkMark1.UseVisualStyleBackColor = True
        '
        'FormOption
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 379)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(336, 447)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(336, 407)
        Me.Name = "FormOption"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "オプション"
        Me.TabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabAppearance.ResumeLayout(False)
        Me.gbSite.ResumeLayout(False)
        Me.gbSite.PerformLayout()
        Me.gbKiji.ResumeLayout(False)
        Me.gbKiji.PerformLayout()
        Me.tabFile.ResumeLayout(False)
        Me.tabFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents tabAppearance As System.Windows.Forms.TabPage
    Friend WithEvents gbSite As System.Windows.Forms.GroupBox
    Friend WithEvents txtTreeFontSize As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit3 As System.Windows.Forms.Label
    Friend WithEvents lblSiteFontSize As System.Windows.Forms.Label
    Friend WithEvents gbKiji As System.Windows.Forms.GroupBox
    Friend WithEvents lblGridAltBackColor As System.Windows.Forms.Label
    Friend WithEvents lblGridSelBackColor As System.Windows.Forms.Label
    Friend WithEvents lblGridSelForeColor As System.Windows.Forms.Label
    Friend WithEvents lblGridBackColor As System.Windows.Forms.Label
    Friend WithEvents lblGridForeColor As System.Windows.Forms.Label
    Friend WithEvents txtGridRowHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtGridFontSize As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit2 As System.Windows.Forms.Label
    Friend WithEvents lblUnit1 As System.Windows.Forms.Label
    Friend WithEvents lblItemRowHeight As System.Windows.Forms.Label
    Friend WithEvents lblItemFontSize As System.Windows.Forms.Label
    Friend WithEvents lblTitleItemBackColor As System.Windows.Forms.Label
    Friend WithEvents lblTitleItemForeColor As System.Windows.Forms.Label
    Friend WithEvents lblTitleAltBackColor As System.Windows.Forms.Label
    Friend WithEvents lblTitleSelBackColor As System.Windows.Forms.Label
    Friend WithEvents lblTitleSelForeColor As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUpdateMin As System.Windows.Forms.TextBox
    Friend WithEvents rbUpdateNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdateYes As System.Windows.Forms.RadioButton
    Friend WithEvents lblAutoUpdate As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents chkExternalBrowser As System.Windows.Forms.CheckBox
    Friend WithEvents lblWindowStartup As System.Windows.Forms.Label
    Friend WithEvents rbWinMin As System.Windows.Forms.RadioButton
    Friend WithEvents rbWinMax As System.Windows.Forms.RadioButton
    Friend WithEvents rbWinNormal As System.Windows.Forms.RadioButton
    Friend WithEvents chkTaskTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoScroll As System.Windows.Forms.CheckBox
    Friend WithEvents tabFile As System.Windows.Forms.TabPage
    Friend WithEvents txtMhtExp As System.Windows.Forms.TextBox
    Friend WithEvents txtMhtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblMhtFile As System.Windows.Forms.Label
    Friend WithEvents chkMarkHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuppressError As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveIframe As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecursive As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveScript As System.Windows.Forms.CheckBox
    Friend WithEvents chkMark5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMark4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMark3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMark2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMark1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarkMht As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMarkColor As System.Windows.Forms.Label
    Friend WithEvents btnRef As System.Windows.Forms.Button
    Friend WithEvents txtExternalBrowser As System.Windows.Forms.TextBox
    Friend WithEvents btnDefaultFile As System.Windows.Forms.Button
    Friend WithEvents btnDefaultAppearance As System.Windows.Forms.Button
    Friend WithEvents txtTreeItemHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSiteItemHeight As System.Windows.Forms.Label
    Friend WithEvents chkSelectOpen As System.Windows.Forms.CheckBox
End Class
