Imports System.Drawing
Imports System.Drawing.Imaging

Public Class SavePageTests
    ''' <summary>
    ''' A1's page pulls a stylesheet and a PNG from the same server and contains a script. No page
    ''' is set for A2, which is the item the fetch-failure test saves.
    ''' </summary>
    Private Shared Sub ServePage(ByVal server As LocalServer)
        server("/a.xml") = server.Rss20("Alpha", "A1", "A2")
        server("/pages/A1") = "<html><head><link rel=""stylesheet"" href=""/s.css""><script>alert(1)</script></head><body><p>Hello page</p><img src=""/img.png""></body></html>"
        server("/s.css") = "body { color: red }"
        ' A 2x2 bitmap saved as PNG gives real image bytes for the MHT image part.
        Using image As New Bitmap(2, 2), png As New MemoryStream
            image.Save(png, ImageFormat.Png)
            server("/img.png") = png.ToArray
        End Using
    End Sub

    Private Shared Sub SelectItem(ByVal server As LocalServer, ByVal title As String)
        Subscribe(server.Root & "a.xml")
        SelectNode("Alpha")
        Main.DataGridView.ClearSelection()
        Row(title).Selected = True
    End Sub

    Private Shared Sub WaitForSaves()
        ' Files are checked only after TimerThread is no longer enabled, as the save tests do
        ' after each save command.
        WaitUntil(Function() Not Main.TimerThread.Enabled)
    End Sub

    <Fact>
    Public Sub SaveAsHtmlWritesThePageUnderTheNameRuleWithoutScripts()
        Using server As New LocalServer
            ServePage(server)
            Run(Sub()
                    SelectItem(server, "A1")
                    ' With Mht_Remove_Script at 1, the saved HTML keeps the body text but has no
                    ' script element.
                    htConfig("Mht_Remove_Script") = 1
                    Main.tsbtnSaveHtml.PerformClick()
                    WaitForSaves()
                    ' An unmarked item puts 0 in the mark part of the name; the marked save below
                    ' puts 3 there.
                    Dim html = File.ReadAllText("html/2026-12-01_0_Alpha_A1.html")
                    Assert.Contains("<p>Hello page</p>", html)
                    Assert.DoesNotContain("<script", html)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsMhtWritesThePageAndItsFilesAsParts()
        Using server As New LocalServer
            ServePage(server)
            Run(Sub()
                    SelectItem(server, "A1")
                    Main.tsmenuSaveMht.PerformClick()
                    WaitForSaves()
                    Dim mht = File.ReadAllText("mht/2026-12-01_0_Alpha_A1.mht")
                    Assert.Contains("Content-Type: multipart/related;", mht)
                    Assert.Contains("<p>Hello page</p>", mht)
                    Assert.Contains("Content-Location: " & server.Root & "s.css", mht)
                    ' The image part's headers must appear in this exact order with CRLF line
                    ' ends: type, base64 encoding, then the image's absolute URL.
                    Assert.Contains("Content-Type: image/png" & vbCrLf & "Content-Transfer-Encoding: base64" & vbCrLf & "Content-Location: " & server.Root & "img.png", mht)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MarkingSavesMhtWhenThatMarkIsEnabled()
        Using server As New LocalServer
            ServePage(server)
            Run(Sub()
                    SelectItem(server, "A1")
                    htConfig("Mark_Mht") = 1
                    htConfig("Mht_Mark") = "0/0/1/0/0"
                    ' With Mark_Mht on and only the third slot enabled, mark 3 writes an MHT file,
                    ' and the html folder stays empty.
                    Main.tsmenuMarkOn3.PerformClick()
                    WaitForSaves()
                    Assert.True(File.Exists("mht/2026-12-01_3_Alpha_A1.mht"))
                    Assert.Empty(Directory.GetFiles("html"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub APageThatCannotBeFetchedLeavesNoFile()
        Using server As New LocalServer
            ServePage(server)
            Run(Sub()
                    SelectItem(server, "A2")
                    ' With Mht_Suppress_Error at 1, and with no Expect set for any dialog, both
                    ' saves of A2 finish and leave both folders empty.
                    htConfig("Mht_Suppress_Error") = 1
                    Main.tsmenuSaveHtml.PerformClick()
                    WaitForSaves()
                    Main.tsmenuSaveMht.PerformClick()
                    WaitForSaves()
                    Assert.Empty(Directory.GetFiles("html"))
                    Assert.Empty(Directory.GetFiles("mht"))
                End Sub)
        End Using
    End Sub
End Class
