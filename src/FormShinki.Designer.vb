<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormShinki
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.lblFeedUrl = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtFeedUrl
        '
        Me.txtFeedUrl.Location = New System.Drawing.Point(72, 24)
        Me.txtFeedUrl.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFeedUrl.MaxLength = 1000
        Me.txtFeedUrl.Name = "txtFeedUrl"
        Me.txtFeedUrl.Size = New System.Drawing.Size(297, 19)
        Me.txtFeedUrl.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(201, 58)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(137, 58)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(60, 24)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblFeedUrl
        '
        Me.lblFeedUrl.AutoSize = True
        Me.lblFeedUrl.Location = New System.Drawing.Point(8, 26)
        Me.lblFeedUrl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFeedUrl.Name = "lblFeedUrl"
        Me.lblFeedUrl.Size = New System.Drawing.Size(61, 12)
        Me.lblFeedUrl.TabIndex = 4
        Me.lblFeedUrl.Text = "フィードURL"
        '
        'FormShinki
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(378, 102)
        Me.Controls.Add(Me.lblFeedUrl)
        Me.Controls.Add(Me.txtFeedUrl)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(386, 137)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(386, 137)
        Me.Name = "FormShinki"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新規購読"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFeedUrl As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblFeedUrl As System.Windows.Forms.Label
End Class
