Option Explicit On

''' <summary>
''' The program's title, version and copyright, as the assembly records them.
''' </summary>
Public Class FormAboutBox

    Private Sub FormAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title & " のバージョン情報"
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
