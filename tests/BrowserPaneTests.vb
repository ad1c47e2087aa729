Imports System.Data.SQLite
Imports System.Reflection

Public Class BrowserPaneTests
    ''' <summary>
    ''' Rows with TabNo -1 are left out of the count, so the result can be set against
    ''' TabControl.TabCount after each tab command.
    ''' </summary>
    Private Shared Function OpenTabs() As Long
        Return CLng(Query("sys.db", "SELECT COUNT(*) FROM tTabBrowser WHERE TabNo<>-1"))
    End Function

    ''' <summary>A program of the test's own that records the address it is given.</summary>
    Private Shared Function RecordingBrowser() As String
        ' Builds a shell script that echoes its first argument into browser.out, so a test can
        ' read back the address the program handed on.
        Dim script = Path.GetFullPath("browser.sh")
        ' Deleting the old output first keeps a file left by an earlier test from satisfying the
        ' wait after a launch.
        File.Delete("browser.out")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" > " & Path.GetFullPath("browser.out") & vbLf)
        ' Waiting for chmod to exit makes the script executable before its path is returned and
        ' started.
        Process.Start("chmod", "+x " & script).WaitForExit()
        Return script
    End Function

    <Fact>
    Public Sub HomeEnterAndTheNavigationButtonsActOnTheSelectedTab()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            Run(Sub()
                    Subscribe(server.Root & "a.xml")
                    SelectNode("Alpha")
                    Main.tsbtnWebHome.PerformClick()
                    ' Rss20 makes the feed's site link Root plus the site name, so the home button
                    ' is expected to put that link in the address box for the selected feed.
                    Assert.Equal(server.Root & "Alpha", Main.txtWebUrl.Text)
                    Dim enter As New KeyPressEventArgs(ChrW(13))
                    ' OnKeyPress is protected, so reflection feeds the address box an Enter key
                    ' (character 13); Handled being set shows the box took the key itself.
                    GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.txtWebUrl, {enter})
                    Assert.True(enter.Handled)
                    For Each button In {Main.tsbtnWebGoBack, Main.tsbtnWebGoFwd, Main.tsbtnWebStop, Main.tsbtnWebReload, Main.tsbtnWebMove}
                        ' PerformClick on a ToolStripItem does nothing while the item is disabled,
                        ' so each button is enabled first to make its handler run; none may add a
                        ' tab.
                        button.Enabled = True
                        button.PerformClick()
                    Next
                    Assert.Equal(1, Main.TabControl.TabCount)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NewCopyCloseAndCloseOthersKeepTabsAndTableInStep()
        Run(Sub()
                ' The window starts with one tab, so a new tab and a copy make three, and the copy
                ' is expected to be selected as the last page.
                Main.tabNewTab.PerformClick()
                Main.txtWebUrl.Text = "http://127.0.0.1/"
                Main.tabCopyTab.PerformClick()
                Assert.Equal(3, Main.TabControl.TabCount)
                Assert.Equal(3L, OpenTabs())
                Assert.Same(Main.TabControl.TabPages(2), Main.TabControl.SelectedTab)
                Main.tabCloseThis.PerformClick()
                Assert.Equal(2, Main.TabControl.TabCount)
                Assert.Equal(2L, OpenTabs())
                ' A fresh tab is added so that closing the others has more than one tab to remove.
                Main.tabNewTab.PerformClick()
                Main.tabCloseOther.PerformClick()
                Assert.Equal(1, Main.TabControl.TabCount)
                Assert.Equal(1L, OpenTabs())
                Dim tabNo = Query("sys.db", "SELECT TabNo FROM tTabBrowser WHERE TabNo<>-1")
                ' A tab page's Name is TabPage followed by its TabNo, which ties the surviving
                ' control to its row in tTabBrowser.
                Assert.Equal("TabPage" & tabNo, Main.TabControl.SelectedTab.Name)
                Main.tabCloseThis.PerformClick()
                Assert.Equal(1, Main.TabControl.TabCount)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExternalBrowserReceivesTheAddress()
        Run(Sub()
                ' With ExtBrowser at 1, the open button is expected to start the program at
                ' ExtBrowser_Path with the address.
                htConfig("ExtBrowser") = 1
                htConfig("ExtBrowser_Path") = RecordingBrowser()
                Main.txtWebUrl.Text = "http://127.0.0.1:9/page"
                Main.tsbtnOpenExtBrowser.PerformClick()
                ' The script runs in its own process, so the test pumps until it has written
                ' something; Trim drops the newline echo adds.
                WaitUntil(Function() File.Exists("browser.out") AndAlso File.ReadAllText("browser.out") <> "")
                Assert.Equal("http://127.0.0.1:9/page", File.ReadAllText("browser.out").Trim)
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionsKeepTheExternalBrowserTickedWithItsPathAndSizeEveryTreeNode()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            server("/b.xml") = server.Rss20("Beta", "B1")
            Run(Sub()
                    Subscribe(server.Root & "a.xml")
                    MakeFolder("News")
                    SelectNode("News")
                    ' Selecting News first puts Beta inside the folder, so the font check covers
                    ' the root, a feed, a folder and a nested feed.
                    Subscribe(server.Root & "b.xml")
                    Dim script = RecordingBrowser()
                    Expect(Sub(dlg)
                               Dim options = CType(dlg, FormOption)
                               options.chkExternalBrowser.Checked = True
                               options.txtExternalBrowser.Text = script
                               options.txtTreeFontSize.Text = "14"
                               Click(dlg, "OK")
                           End Sub)
                    Main.tsbtnOption.PerformClick()
                    Assert.Equal(1, CInt(htConfig("ExtBrowser")))
                    Assert.Equal(script, htConfig("ExtBrowser_Path"))
                    For Each head In {"購読", "Alpha", "News", "Beta"}
                        ' A node with no NodeFont of its own draws with the tree's font, so
                        ' whichever applies must have size 14.
                        Assert.Equal(14.0F, If(Node(head).NodeFont, Main.TreeView.Font).Size)
                    Next
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MaximizeShowsTheBrowserAloneAndRestores()
        Run(Sub()
                ' Maximizing is expected to collapse the first panel of both split containers,
                ' leaving the browser pane alone; the menu item restores both.
                Main.tsbtnMax.PerformClick()
                Assert.True(Main.SplitContainer1.Panel1Collapsed)
                Assert.True(Main.SplitContainer2.Panel1Collapsed)
                Main.tsmenuMaximum.PerformClick()
                Assert.False(Main.SplitContainer1.Panel1Collapsed)
                Assert.False(Main.SplitContainer2.Panel1Collapsed)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Run(Sub()
                Main.tsmenuVerInfo.PerformClick()
                Dim about = Application.OpenForms.OfType(Of FormAboutBox).Single
                Assert.Equal("バージョン " & GetType(FormMain).Assembly.GetName.Version.ToString, about.lblVersion.Text)
                about.btnOk.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of FormAboutBox))
            End Sub)
    End Sub
End Class
