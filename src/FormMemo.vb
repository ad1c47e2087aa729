Option Explicit On

''' <summary>
''' Dialog that edits the memo of the item at the list's current row.
''' </summary>
Public Class FormMemo

    Private Sub FormMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMemo.Text = FormMain.DataGridView.CurrentRow.Cells(13).Value.ToString
        txtMemo.SelectAll()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim dgrRow As DataGridViewRow = FormMain.DataGridView.CurrentRow
        ' Column 16 is the feed's folder ("" in the data root) and column 17 its database file.
        Dim strFolder As String = (strDirData & "\" & dgrRow.Cells(16).Value).Trim("\")
        Call fncSetMemo(dgrRow.Cells(5).Value, txtMemo.Text, dgrRow.Cells(17).Value, strFolder)
        dgrRow.Cells(13).Value = txtMemo.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
