<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class FormProperty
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFeedUrl = New System.Windows.Forms.TextBox
        Me.lblFeedUrl = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtSiteName = New System.Windows.Forms.TextBox
        Me.lblSiteName = New System.Windows.Forms.Label
        Me.txtFilter = New System.Windows.Forms.TextBox
        Me.lblFilter = New System.Windows.Forms.Label
        Me.txtSiteUrl = New System.Windows.Forms.TextBox
        Me.lblSiteUrl = New System.Windows.Forms.Label
        Me.lblTitleRssType = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txtUpdateMin = New System.Windows.Forms.TextBox
        Me.lblInterval = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.chkStatusValid = New System.Windows.Forms.CheckBox
        Me.lblMin = New System.Windows.Forms.Label
        Me.chkUpdateDefault = New System.Windows.Forms.CheckBox
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.rbUpdateYes = New System.Windows.Forms.RadioButton
        Me.rbUpdateNo = New System.Windows.Forms.RadioButton
        Me.lblFilterExplain = New System.Windows.Forms.Label
        Me.lblFilterSample = New System.Windows.Forms.Label
        Me.lblRssType = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtFeedUrl
        '
        Me.txtFeedUrl.Location = New System.Drawing.Point(74, 30)
        Me.txtFeedUrl.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtFeedUrl.MaxLength = 1000
        Me.txtFeedUrl.Name = "txtFeedUrl"
        Me.txtFeedUrl.Size = New System.Drawing.Size(338, 19)
        Me.txtFeedUrl.TabIndex = 2
        '
        'lblFeedUrl
        '
        Me.lblFeedUrl.AutoSize = True
        Me.lblFeedUrl.Location = New System.Drawing.Point(8, 33)
        Me.lblFeedUrl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFeedUrl.Name = "lblFeedUrl"
        Me.lblFeedUrl.Size = New System.Drawing.Size(61, 12)
        Me.lblFeedUrl.TabIndex = 8
        Me.lblFeedUrl.Text = "フィードURL"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(149, 270)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(60, 24)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(212, 270)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtSiteName
        '
        Me.txtSiteName.Location = New System.Drawing.Point(74, 74)
        Me.txtSiteName.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtSiteName.MaxLength = 1000
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(338, 19)
        Me.txtSiteName.TabIndex = 3
        '
        'lblSiteName
        '
        Me.lblSiteName.AutoSize = True
        Me.lblSiteName.Location = New System.Drawing.Point(8, 77)
        Me.lblSiteName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.Size = New System.Drawing.Size(44, 12)
        Me.lblSiteName.TabIndex = 10
        Me.lblSiteName.Text = "サイト名"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(74, 134)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtFilter.MaxLength = 1000
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(338, 19)
        Me.txtFilter.TabIndex = 5
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(8, 120)
        Me.lblFilter.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(63, 12)
        Me.lblFilter.TabIndex = 12
        Me.lblFilter.Text = "フィルタリング"
        '
        'txtSiteUrl
        '
        Me.txtSiteUrl.Location = New System.Drawing.Point(74, 96)
        Me.txtSiteUrl.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtSiteUrl.MaxLength = 1000
        Me.txtSiteUrl.Name = "txtSiteUrl"
        Me.txtSiteUrl.Size = New System.Drawing.Size(338, 19)
        Me.txtSiteUrl.TabIndex = 4
        '
        'lblSiteUrl
        '
        Me.lblSiteUrl.AutoSize = True
        Me.lblSiteUrl.Location = New System.Drawing.Point(8, 98)
        Me.lblSiteUrl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteUrl.Name = "lblSiteUrl"
        Me.lblSiteUrl.Size = New System.Drawing.Size(54, 12)
        Me.lblSiteUrl.TabIndex = 14
        Me.lblSiteUrl.Text = "サイトURL"
        '
        'lblTitleRssType
        '
        Me.lblTitleRssType.AutoSize = True
        Me.lblTitleRssType.Location = New System.Drawing.Point(8, 54)
        Me.lblTitleRssType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleRssType.Name = "lblTitleRssType"
        Me.lblTitleRssType.Size = New System.Drawing.Size(61, 12)
        Me.lblTitleRssType.TabIndex = 16
        Me.lblTitleRssType.Text = "RSSの種類"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(8, 14)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(29, 12)
        Me.lblStatus.TabIndex = 17
        Me.lblStatus.Text = "状態"
        '
        'txtUpdateMin
        '
        Me.txtUpdateMin.Enabled = False
        Me.txtUpdateMin.Location = New System.Drawing.Point(358, 309)
        Me.txtUpdateMin.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtUpdateMin.MaxLength = 1000
        Me.txtUpdateMin.Name = "txtUpdateMin"
        Me.txtUpdateMin.Size = New System.Drawing.Size(38, 19)
        Me.txtUpdateMin.TabIndex = 9
        Me.txtUpdateMin.Visible = False
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(296, 293)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(53, 12)
        Me.lblInterval.TabIndex = 19
        Me.lblInterval.Text = "更新間隔"
        Me.lblInterval.Visible = False
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(74, 174)
        Me.txtMemo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtMemo.MaxLength = 1000
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(338, 83)
        Me.txtMemo.TabIndex = 10
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(8, 177)
        Me.lblMemo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(22, 12)
        Me.lblMemo.TabIndex = 21
        Me.lblMemo.Text = "メモ"
        '
        'chkStatusValid
        '
        Me.chkStatusValid.AutoSize = True
        Me.chkStatusValid.Location = New System.Drawing.Point(74, 10)
        Me.chkStatusValid.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkStatusValid.Name = "chkStatusValid"
        Me.chkStatusValid.Size = New System.Drawing.Size(48, 16)
        Me.chkStatusValid.TabIndex = 1
        Me.chkStatusValid.Text = "有効"
        Me.chkStatusValid.UseVisualStyleBackColor = True
        '
        'lblMin
        '
        Me.lblMin.AutoSize = True
        Me.lblMin.Location = New System.Drawing.Point(398, 311)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(17, 12)
        Me.lblMin.TabIndex = 23
        Me.lblMin.Text = "分"
        Me.lblMin.Visible = False
        '
        'chkUpdateDefault
        '
        Me.chkUpdateDefault.AutoSize = True
        Me.chkUpdateDefault.Checked = True
        Me.chkUpdateDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateDefault.Enabled = False
        Me.chkUpdateDefault.Location = New System.Drawing.Point(358, 290)
        Me.chkUpdateDefault.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkUpdateDefault.Name = "chkUpdateDefault"
        Me.chkUpdateDefault.Size = New System.Drawing.Size(121, 16)
        Me.chkUpdateDefault.TabIndex = 8
        Me.chkUpdateDefault.Text = "デフォルト設定と同じ"
        Me.chkUpdateDefault.UseVisualStyleBackColor = True
        Me.chkUpdateDefault.Visible = False
        '
        'lblUpdate
        '
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(296, 270)
        Me.lblUpdate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(29, 12)
        Me.lblUpdate.TabIndex = 25
        Me.lblUpdate.Text = "更新"
        Me.lblUpdate.Visible = False
        '
        'rbUpdateYes
        '
        Me.rbUpdateYes.AutoSize = True
        Me.rbUpdateYes.Location = New System.Drawing.Point(358, 269)
        Me.rbUpdateYes.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbUpdateYes.Name = "rbUpdateYes"
        Me.rbUpdateYes.Size = New System.Drawing.Size(41, 16)
        Me.rbUpdateYes.TabIndex = 6
        Me.rbUpdateYes.TabStop = True
        Me.rbUpdateYes.Text = "あり"
        Me.rbUpdateYes.UseVisualStyleBackColor = True
        Me.rbUpdateYes.Visible = False
        '
        'rbUpdateNo
        '
        Me.rbUpdateNo.AutoSize = True
        Me.rbUpdateNo.Checked = True
        Me.rbUpdateNo.Location = New System.Drawing.Point(398, 269)
        Me.rbUpdateNo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbUpdateNo.Name = "rbUpdateNo"
        Me.rbUpdateNo.Size = New System.Drawing.Size(42, 16)
        Me.rbUpdateNo.TabIndex = 7
        Me.rbUpdateNo.TabStop = True
        Me.rbUpdateNo.Text = "なし"
        Me.rbUpdateNo.UseVisualStyleBackColor = True
        Me.rbUpdateNo.Visible = False
        '
        'lblFilterExplain
        '
        Me.lblFilterExplain.AutoSize = True
        Me.lblFilterExplain.Location = New System.Drawing.Point(71, 120)
        Me.lblFilterExplain.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilterExplain.Name = "lblFilterExplain"
        Me.lblFilterExplain.Size = New System.Drawing.Size(297, 12)
        Me.lblFilterExplain.TabIndex = 28
        Me.lblFilterExplain.Text = "タイトルが以下の条件（正規表現）にマッチする記事を除外する"
        '
        'lblFilterSample
        '
        Me.lblFilterSample.AutoSize = True
        Me.lblFilterSample.Location = New System.Drawing.Point(71, 154)
        Me.lblFilterSample.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilterSample.Name = "lblFilterSample"
        Me.lblFilterSample.Size = New System.Drawing.Size(257, 12)
        Me.lblFilterSample.TabIndex = 29
        Me.lblFilterSample.Text = "例） タイトルがPRで始まる記事を除外する場合： ^PR"
        '
        'lblRssType
        '
        Me.lblRssType.BackColor = System.Drawing.SystemColors.Control
        Me.lblRssType.Location = New System.Drawing.Point(71, 54)
        Me.lblRssType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRssType.Name = "lblRssType"
        Me.lblRssType.Size = New System.Drawing.Size(337, 16)
        Me.lblRssType.TabIndex = 30
        Me.lblRssType.Text = "RSS0.0"
        '
        'FormProperty
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(422, 306)
        Me.Controls.Add(Me.lblRssType)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblFilterSample)
        Me.Controls.Add(Me.lblFilterExplain)
        Me.Controls.Add(Me.rbUpdateNo)
        Me.Controls.Add(Me.rbUpdateYes)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.chkUpdateDefault)
        Me.Controls.Add(Me.lblMin)
        Me.Controls.Add(Me.chkStatusValid)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.txtUpdateMin)
        Me.Controls.Add(Me.lblInterval)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblTitleRssType)
        Me.Controls.Add(Me.txtSiteUrl)
        Me.Controls.Add(Me.lblSiteUrl)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.lblFilter)
        Me.Controls.Add(Me.txtSiteName)
        Me.Controls.Add(Me.lblSiteName)
        Me.Controls.Add(Me.txtFeedUrl)
        Me.Controls.Add(Me.lblFeedUrl)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(536, 609)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(386, 137)
        Me.Name = "FormProperty"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プロパティ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFeedUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblFeedUrl As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtSiteName As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteName As System.Windows.Forms.Label
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents txtSiteUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteUrl As System.Windows.Forms.Label
    Friend WithEvents lblTitleRssType As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtUpdateMin As System.Windows.Forms.TextBox
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents chkStatusValid As System.Windows.Forms.CheckBox
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents chkUpdateDefault As System.Windows.Forms.CheckBox
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents rbUpdateYes As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdateNo As System.Windows.Forms.RadioButton
    Friend WithEvents lblFilterExplain As System.Windows.Forms.Label
    Friend WithEvents lblFilterSample As System.Windows.Forms.Label
    Friend WithEvents lblRssType As System.Windows.Forms.Label
End Class
