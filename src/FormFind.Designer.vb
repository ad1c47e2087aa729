<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormFind
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblKeyword = New System.Windows.Forms.Label
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.chkTargetTitle = New System.Windows.Forms.CheckBox
        Me.chkTargetExcerpt = New System.Windows.Forms.CheckBox
        Me.chkTargetMemo = New System.Windows.Forms.CheckBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblKeyword
        '
        Me.lblKeyword.AutoSize = True
        Me.lblKeyword.Location = New System.Drawing.Point(8, 12)
        Me.lblKeyword.Name = "lblKeyword"
        Me.lblKeyword.TabIndex = 0
        Me.lblKeyword.Text = "キーワード"
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(72, 9)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(296, 19)
        Me.txtKeyword.TabIndex = 1
        '
        'chkTargetTitle
        '
        Me.chkTargetTitle.AutoSize = True
        Me.chkTargetTitle.Location = New System.Drawing.Point(72, 36)
        Me.chkTargetTitle.Name = "chkTargetTitle"
        Me.chkTargetTitle.TabIndex = 2
        Me.chkTargetTitle.Text = "タイトル"
        '
        'chkTargetExcerpt
        '
        Me.chkTargetExcerpt.AutoSize = True
        Me.chkTargetExcerpt.Location = New System.Drawing.Point(160, 36)
        Me.chkTargetExcerpt.Name = "chkTargetExcerpt"
        Me.chkTargetExcerpt.TabIndex = 3
        Me.chkTargetExcerpt.Text = "概要"
        '
        'chkTargetMemo
        '
        Me.chkTargetMemo.AutoSize = True
        Me.chkTargetMemo.Location = New System.Drawing.Point(248, 36)
        Me.chkTargetMemo.Name = "chkTargetMemo"
        Me.chkTargetMemo.TabIndex = 4
        Me.chkTargetMemo.Text = "メモ"
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(224, 64)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(80, 24)
        Me.btnFind.TabIndex = 5
        Me.btnFind.Text = "次を検索"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(308, 64)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "閉じる"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FormFind
        '
        Me.AcceptButton = Me.btnFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(378, 98)
        Me.Controls.Add(Me.lblKeyword)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.chkTargetTitle)
        Me.Controls.Add(Me.chkTargetExcerpt)
        Me.Controls.Add(Me.chkTargetMemo)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFind"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKeyword As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents chkTargetTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkTargetExcerpt As System.Windows.Forms.CheckBox
    Friend WithEvents chkTargetMemo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
