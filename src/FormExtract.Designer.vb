<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExtract
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.chkTargetTitle = New System.Windows.Forms.CheckBox
        Me.lblTarget = New System.Windows.Forms.Label
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.lblKeyword = New System.Windows.Forms.Label
        Me.chkTargetExcerpt = New System.Windows.Forms.CheckBox
        Me.chkTargetMemo = New System.Windows.Forms.CheckBox
        Me.txtScope = New System.Windows.Forms.TextBox
        Me.lblScope = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ContextMenuStrip_Extract = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmenuExtract = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip_Extract.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTargetTitle
        '
        Me.chkTargetTitle.AutoSize = True
        Me.chkTargetTitle.Location = New System.Drawing.Point(76, 36)
        Me.chkTargetTitle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkTargetTitle.Name = "chkTargetTitle"
        Me.chkTargetTitle.Size = New System.Drawing.Size(59, 16)
        Me.chkTargetTitle.TabIndex = 2
        Me.chkTargetTitle.Text = "タイトル"
        Me.chkTargetTitle.UseVisualStyleBackColor = True
        '
        'lblTarget
        '
        Me.lblTarget.AutoSize = True
        Me.lblTarget.Location = New System.Drawing.Point(11, 39)
        Me.lblTarget.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Size = New System.Drawing.Size(53, 12)
        Me.lblTarget.TabIndex = 21
        Me.lblTarget.Text = "対象項目"
        '
        'txtKeyword
        '
        Me.txtKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeyword.Location = New System.Drawing.Point(76, 12)
        Me.txtKeyword.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtKeyword.MaxLength = 1000
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(174, 19)
        Me.txtKeyword.TabIndex = 1
        '
        'lblKeyword
        '
        Me.lblKeyword.AutoSize = True
        Me.lblKeyword.Location = New System.Drawing.Point(11, 14)
        Me.lblKeyword.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblKeyword.Name = "lblKeyword"
        Me.lblKeyword.Size = New System.Drawing.Size(53, 12)
        Me.lblKeyword.TabIndex = 20
        Me.lblKeyword.Text = "キーワード"
        '
        'chkTargetExcerpt
        '
        Me.chkTargetExcerpt.AutoSize = True
        Me.chkTargetExcerpt.Location = New System.Drawing.Point(76, 55)
        Me.chkTargetExcerpt.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkTargetExcerpt.Name = "chkTargetExcerpt"
        Me.chkTargetExcerpt.Size = New System.Drawing.Size(48, 16)
        Me.chkTargetExcerpt.TabIndex = 3
        Me.chkTargetExcerpt.Text = "抜粋"
        Me.chkTargetExcerpt.UseVisualStyleBackColor = True
        '
        'chkTargetMemo
        '
        Me.chkTargetMemo.AutoSize = True
        Me.chkTargetMemo.Location = New System.Drawing.Point(76, 75)
        Me.chkTargetMemo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkTargetMemo.Name = "chkTargetMemo"
        Me.chkTargetMemo.Size = New System.Drawing.Size(41, 16)
        Me.chkTargetMemo.TabIndex = 4
        Me.chkTargetMemo.Text = "メモ"
        Me.chkTargetMemo.UseVisualStyleBackColor = True
        '
        'txtScope
        '
        Me.txtScope.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScope.Location = New System.Drawing.Point(76, 95)
        Me.txtScope.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtScope.MaxLength = 1000
        Me.txtScope.Multiline = True
        Me.txtScope.Name = "txtScope"
        Me.txtScope.ReadOnly = True
        Me.txtScope.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtScope.Size = New System.Drawing.Size(174, 82)
        Me.txtScope.TabIndex = 5
        '
        'lblScope
        '
        Me.lblScope.AutoSize = True
        Me.lblScope.Location = New System.Drawing.Point(11, 98)
        Me.lblScope.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScope.Name = "lblScope"
        Me.lblScope.Size = New System.Drawing.Size(56, 12)
        Me.lblScope.TabIndex = 25
        Me.lblScope.Text = "対象サイト"
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.Location = New System.Drawing.Point(72, 190)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(60, 24)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "抽出"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(136, 190)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_Extract
        '
        Me.ContextMenuStrip_Extract.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmenuExtract})
        Me.ContextMenuStrip_Extract.Name = "ContextMenuStrip_Find"
        Me.ContextMenuStrip_Extract.Size = New System.Drawing.Size(113, 26)
        '
        'cmenuExtract
        '
        Me.cmenuExtract.Name = "cmenuExtract"
        Me.cmenuExtract.ShortcutKeyDisplayString = "F3"
        Me.cmenuExtract.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.cmenuExtract.Size = New System.Drawing.Size(112, 22)
        Me.cmenuExtract.Text = "抽出"
        Me.cmenuExtract.Visible = False
        '
        'FormExtract
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(264, 232)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Extract
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtScope)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblScope)
        Me.Controls.Add(Me.chkTargetMemo)
        Me.Controls.Add(Me.chkTargetExcerpt)
        Me.Controls.Add(Me.chkTargetTitle)
        Me.Controls.Add(Me.lblTarget)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.lblKeyword)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1202, 1287)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(272, 267)
        Me.Name = "FormExtract"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "抽出"
        Me.TopMost = True
        Me.ContextMenuStrip_Extract.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTargetTitle As System.Windows.Forms.CheckBox
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents lblKeyword As System.Windows.Forms.Label
    Friend WithEvents chkTargetExcerpt As System.Windows.Forms.CheckBox
    Friend WithEvents chkTargetMemo As System.Windows.Forms.CheckBox
    Friend WithEvents txtScope As System.Windows.Forms.TextBox
    Friend WithEvents lblScope As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_Extract As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmenuExtract As System.Windows.Forms.ToolStripMenuItem

End Class
