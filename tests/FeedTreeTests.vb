''' <summary>
''' Drives the feed tree through the program's own menus and buttons against a LocalServer, then
''' checks the tree's node texts and images and the SQLite files the program writes under db, one
''' per feed and named after the feed. Each body runs inside Harness.Run, which starts the program
''' afresh, so every test begins with an empty tree. Feeds are added with Subscribe, which answers
''' the new-feed dialog and waits for the update timer. Other dialogs are answered in advance with
''' Expect, in the order they will open. Server pages are replaced between steps to make a feed gain
''' items.
''' </summary>
Public Class FeedTreeTests
    <Fact>
    Public Sub SubscribeStoresTheItemsOfEachFeedKind()
        Using server As New LocalServer
            server("/rss2.xml") = server.Rss20("Two", "A", "B")
            server("/rss1.xml") = server.Rss10("One", "C", "D", "E")
            ' The feed's own link comes before the site link.
            server("/atom.xml") = server.Atom("Atom", "F").Replace("<title>Atom</title>", "<title>Atom</title><link rel=""self"" href=""" & server.Root & "atom.xml""/>")
            Run(Sub()
                    For Each feed In {"rss2", "rss1", "atom"}
                        ' Subscribe adds under the selected node, so the root is selected again
                        ' before each feed to keep all three at the top level.
                        SelectNode("購読")
                        Subscribe(server.Root & feed & ".xml")
                    Next
                    ' Each feed's database holds one tItem row per item served: 2, 3 and 1 here.
                    Assert.Equal(2L, Query("db/Two.db", "SELECT COUNT(*) FROM tItem"))
                    Assert.Equal(3L, Query("db/One.db", "SELECT COUNT(*) FROM tItem"))
                    Assert.Equal(1L, Query("db/Atom.db", "SELECT COUNT(*) FROM tItem"))
                    ' The self link comes first, yet the item and site addresses must still come
                    ' from the alternate links, as these two checks require.
                    Assert.Equal(server.Root & "pages/F", Query("db/Atom.db", "SELECT ItemUrl FROM tItem"))
                    Assert.Equal(server.Root & "Atom", Query("db/Atom.db", "SELECT SiteUrl FROM tSite"))
                    ' A feed node shows its name followed by a count in parentheses that here
                    ' equals the items stored.
                    Assert.Equal("Two (2)", Node("Two").Text)
                    Assert.Equal("One (3)", Node("One").Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FolderIsMadeUnderTheGivenNameAndATakenNameIsRefused()
        Run(Sub()
                MakeFolder("News")
                ' A taken name is refused with a message.
                Expect(Sub(dlg)
                           ' Answers are used in the order dialogs open: this one fills the name
                           ' box with the taken name, the next closes the refusal message.
                           dlg.Controls.OfType(Of TextBox).First.Text = "News"
                           Click(dlg, "OK")
                       End Sub)
                Expect(Sub(dlg) Click(dlg, "OK"))
                Main.treeFolder.PerformClick()
                Assert.True(Directory.Exists("db/News"))
                ' A single child under the root shows the refused name made no second folder.
                Assert.Equal(1, Main.TreeView.Nodes(0).Nodes.Count)
                Assert.Equal(3, Node("News").ImageIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateAddsNewItemsOnceForOneFeedAndForAll()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            server("/b.xml") = server.Atom("Beta", "B1")
            Run(Sub()
                    Subscribe(server.Root & "a.xml")
                    SelectNode("購読")
                    Subscribe(server.Root & "b.xml")
                    server("/a.xml") = server.Rss20("Alpha", "A1", "A2")
                    server("/b.xml") = server.Atom("Beta", "B1", "B2")
                    SelectNode("Alpha")
                    ' Only the selected feed is updated: Alpha gains A2 while Beta keeps its one
                    ' item, although its page also grew.
                    Main.tsbtnUpdate.PerformClick()
                    WaitForUpdate()
                    Assert.Equal(2L, Query("db/Alpha.db", "SELECT COUNT(*) FROM tItem"))
                    Assert.Equal(1L, Query("db/Beta.db", "SELECT COUNT(*) FROM tItem"))
                    server("/a.xml") = server.Rss20("Alpha", "A1", "A2", "A3")
                    Main.treeAllUpdate.PerformClick()
                    WaitForUpdate()
                    ' The distinct and plain counts both being 3 show that updating all feeds
                    ' added A3 without storing A1 or A2 again.
                    Assert.Equal(3L, Query("db/Alpha.db", "SELECT COUNT(DISTINCT ItemUrl) FROM tItem"))
                    Assert.Equal(3L, Query("db/Alpha.db", "SELECT COUNT(*) FROM tItem"))
                    Assert.Equal(2L, Query("db/Beta.db", "SELECT COUNT(*) FROM tItem"))
                    Assert.Equal("Alpha (3)", Node("Alpha").Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateWithTheRootSelectedEndsWithoutFetching()
        ' The test passes if both updates finish within WaitUntil's limit and no exception or
        ' unexpected dialog turns up while the root, which is not a feed, is selected.
        Run(Sub()
                Main.tsbtnUpdate.PerformClick()
                WaitForUpdate()
                Main.treeAllUpdate.PerformClick()
                WaitForUpdate()
            End Sub)
    End Sub

    <Fact>
    Public Sub DisableAndEnableAFeed()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            Run(Sub()
                    Subscribe(server.Root & "a.xml")
                    SelectNode("Alpha")
                    ' Disabling writes ValidFlag 0 to the feed's tSite row and switches the node's
                    ' image; enabling reverses both.
                    Main.treeInvalid.PerformClick()
                    Assert.Equal(0L, Query("db/Alpha.db", "SELECT ValidFlag FROM tSite"))
                    Assert.Equal(0, Node("Alpha").ImageIndex)
                    Main.treeValid.PerformClick()
                    Assert.Equal(1L, Query("db/Alpha.db", "SELECT ValidFlag FROM tSite"))
                    Assert.Equal(1, Node("Alpha").ImageIndex)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OpmlImportBuildsTheFolderAndItsFeedsWhichExpandAndFold()
        Using server As New LocalServer
            ' No pages are registered on this server, so a fetch would get 404 and the checks rest
            ' only on what the import takes from the file.
            Run(Sub()
                    File.WriteAllText("import.opml", "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<opml version=""1.1"">" & vbLf & "<body>" & vbLf &
                        "<outline text=""Tech"">" & vbLf &
                        "<outline text=""Feed A"" type=""rss"" xmlUrl=""" & server.Root & "a.xml""/>" & vbLf &
                        "<outline text=""Feed B"" type=""rss"" xmlUrl=""" & server.Root & "b.xml""/>" & vbLf &
                        "<outline type=""rss"" xmlUrl=""" & server.Root & "c.xml""/>" & vbLf &
                        "</outline>" & vbLf & "</body>" & vbLf & "</opml>" & vbLf)
                    Main.fncOpmlImport("import.opml")
                    Dim folder = Node("Tech")
                    ' Sorting keeps the check independent of the order the import adds nodes in.
                    Assert.Equal({"Feed A", "Feed B", "New"}, folder.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray)
                    Assert.Equal(server.Root & "b.xml", Query("db/Tech/Feed B.db", "SELECT RssUrl FROM tSite"))
                    ' A feed without a name is kept under the new feed's name.
                    Assert.Equal(server.Root & "c.xml", Query("db/Tech/New.db", "SELECT RssUrl FROM tSite"))
                    ' The fold button folds the folder while the root stays expanded; the menu
                    ' items then expand and fold the folder again.
                    Main.tsbtnFold.PerformClick()
                    Assert.False(folder.IsExpanded)
                    Assert.True(Main.TreeView.Nodes(0).IsExpanded)
                    Main.treeExpand.PerformClick()
                    Assert.True(folder.IsExpanded)
                    Main.treeFold.PerformClick()
                    Assert.False(folder.IsExpanded)
                    ' A file that cannot be read is reported, and the window is left usable.
                    Dim message = ""
                    Expect(Sub(dlg)
                               message = MessageText(dlg)
                               Click(dlg, "OK")
                           End Sub)
                    ' The message is expected to begin with FormMain/subOpmlImport, and
                    ' intActiveFlag at 1 with the default cursor is how the test judges the window
                    ' usable.
                    Main.fncOpmlImport("missing.opml")
                    Assert.StartsWith("FormMain/subOpmlImport", message)
                    Assert.Equal(1, intActiveFlag)
                    Assert.Equal(Cursors.Default, Main.Cursor)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OpmlExportWritesEachFeedAsAWellFormedOutline()
        Using server As New LocalServer
            ' Rss20 inserts the name unescaped, so the feed's title is R&amp;D in the XML and R&D
            ' once parsed.
            server("/a.xml") = server.Rss20("R&amp;D", "A1")
            Run(Sub()
                    ' The query string carries an & that the export must escape for the file to
                    ' load as XML.
                    Subscribe(server.Root & "a.xml?x=1&y=2")
                    Dim opml = Path.GetFullPath("export.opml")
                    File.Delete(opml)
                    Dim title = ""
                    Dim message = ""
                    Expect(Sub(dlg)
                               title = dlg.Text
                               ' The file name box is taken as the editable ComboBox of exactly
                               ' that type, passing over drop-down lists and subclasses.
                               dlg.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = opml
                               Click(dlg, "Save")
                           End Sub)
                    Expect(Sub(dlg)
                               message = MessageText(dlg)
                               Click(dlg, "OK")
                           End Sub)
                    Main.tsmenuExport.PerformClick()
                    Assert.Equal("OPMLファイルのエクスポート", title)
                    Assert.Equal("OPMLファイルをエクスポートしました。", message)
                    ' XDocument.Load fails on malformed XML, and Single requires the one
                    ' subscribed feed to be the only outline.
                    Dim outline = Xml.Linq.XDocument.Load(opml).Descendants("outline").Single
                    Assert.Equal("R&D", outline.Attribute("text").Value)
                    Assert.Equal(server.Root & "a.xml?x=1&y=2", outline.Attribute("xmlUrl").Value)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TreeMenuOffersWhatFitsTheSelectedNode()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            Run(Sub()
                    Dim opened = Function(head As String) As String
                                     SelectNode(head)
                                     ' The menu is shown before its items' Enabled states are
                                     ' read, then closed again.
                                     Main.ContextMenuStrip_Tree.Show(Main.TreeView, Drawing.Point.Empty)
                                     Dim enabled = String.Join(" ", {Main.treeFolder, Main.treeValid, Main.treeInvalid, Main.treeDel, Main.TreeOptimize}.Where(Function(i) i.Enabled).Select(Function(i) i.Name))
                                     Main.ContextMenuStrip_Tree.Close()
                                     Return enabled
                                 End Function
                    Subscribe(server.Root & "a.xml")
                    ' The root allows only a new folder; a feed allows all but enabling, and once
                    ' disabled, enabling takes the place of disabling.
                    Assert.Equal("treeFolder", opened("購読"))
                    Assert.Equal("treeFolder treeInvalid treeDel TreeOptimize", opened("Alpha"))
                    Main.treeInvalid.PerformClick()
                    Assert.Equal("treeFolder treeValid treeDel TreeOptimize", opened("Alpha"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OptimizeLeavesAReadableFeedDatabase()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2")
            Run(Sub()
                    Subscribe(server.Root & "a.xml")
                    SelectNode("Alpha")
                    Dim message = ""
                    Expect(Sub(dlg)
                               message = MessageText(dlg)
                               Click(dlg, "OK")
                           End Sub)
                    Main.TreeOptimize.PerformClick()
                    ' Optimizing is expected to report the file's name, leave no *_temp.db in the
                    ' temp folder, keep both items and pass SQLite's integrity_check.
                    Assert.Equal("Alpha.dbファイルを最適化しました。", message)
                    Assert.Empty(Directory.GetFiles(Path.GetTempPath, "*_temp.db"))
                    Assert.Equal(2L, Query("db/Alpha.db", "SELECT COUNT(*) FROM tItem"))
                    Assert.Equal("ok", Query("db/Alpha.db", "PRAGMA integrity_check"))
                End Sub)
        End Using
    End Sub
End Class
