Imports System.Reflection

''' <summary>
''' Every test drives the UI inside Run against a LocalServer that serves the feeds and pages. Grid
''' rows are found by their title through Row. A feed's node text shows its count of unread items in
''' parentheses, as in "Alpha (1)", and shows the bare title when that count is zero.
''' </summary>
Public Class ItemListTests
    ''' <summary>
    ''' Subscribe is called while the root node is selected, just as the folder test selects a
    ''' folder first. The feed's node, named by the feed's title, is then selected so that its items
    ''' fill the grid.
    ''' </summary>
    Private Shared Sub SubscribeAndSelect(ByVal server As LocalServer, ByVal feed As String, ByVal site As String)
        SelectNode("購読")
        Subscribe(server.Root & feed)
        SelectNode(site)
    End Sub

    ''' <summary>
    ''' Setting CurrentCell to the row's first cell makes that row the current row, as a click
    ''' would. Pump then lets the queued UI work run, so handlers that react to the change finish
    ''' before any assertion.
    ''' </summary>
    Private Shared Sub Choose(ByVal title As String)
        Main.DataGridView.CurrentCell = Row(title).Cells(0)
        Pump()
    End Sub

    ''' <summary>
    ''' Unlike Choose, this changes only which rows are selected, not the current row, and it does
    ''' not pump. ClearSelection runs first so that rows picked earlier do not stay selected
    ''' alongside these titles.
    ''' </summary>
    Private Shared Sub SelectRows(ByVal ParamArray titles() As String)
        Main.DataGridView.ClearSelection()
        For Each t In titles
            Row(t).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub ChoosingAnItemCountsItReadAfterTheFlush()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2")
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    Choose("A1")
                    ' Choosing A1 marks it read in grid column 6 (0) at once and drops the node's
                    ' count from 2 to 1. The database keeps ReadFlag 1 for A1 until the feed is
                    ' left; selecting the root then writes 0 for A1, while A2 stays 1.
                    Assert.Equal(0L, CLng(Row("A1").Cells(6).Value))
                    Assert.Equal("Alpha (1)", Node("Alpha").Text)
                    Assert.Equal(1L, Query("db/Alpha.db", "SELECT ReadFlag FROM tItem WHERE Title='A1'"))
                    SelectNode("購読")
                    Assert.Equal(0L, Query("db/Alpha.db", "SELECT ReadFlag FROM tItem WHERE Title='A1'"))
                    Assert.Equal(1L, Query("db/Alpha.db", "SELECT ReadFlag FROM tItem WHERE Title='A2'"))
                    Assert.Equal("Alpha (1)", Node("Alpha").Text)
                    ' After tsbtnSelectOpen is clicked and the feed is shown again, choosing A1
                    ' puts its page link, served under pages/, in txtWebUrl.
                    SelectNode("Alpha")
                    Main.tsbtnSelectOpen.PerformClick()
                    Choose("A1")
                    Assert.Equal(server.Root & "pages/A1", Main.txtWebUrl.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RightClickOpensTheListMenuWithRowItemsOnlyWhenThereAreRows()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            Run(Sub()
                    Dim rightClick = Sub()
                                         ' OnMouseClick is protected on Control, so reflection
                                         ' calls it to deliver a right click at point (5,5) to the
                                         ' grid.
                                         GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.DataGridView, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                                         Pump()
                                     End Sub
                    rightClick()
                    ' With no feed selected the grid is empty, yet the menu still opens, with
                    ' gridKidoku disabled. Once Alpha's single row is loaded, gridDel is enabled.
                    Assert.True(Main.ContextMenuStrip_Grid.Visible)
                    Assert.False(Main.gridKidoku.Enabled)
                    ' Closing the menu between clicks means each check sees the menu opened by
                    ' that click.
                    Main.ContextMenuStrip_Grid.Close()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    rightClick()
                    Assert.True(Main.gridDel.Enabled)
                    Main.ContextMenuStrip_Grid.Close()
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MarkReadUnreadAndAllRead()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2", "A3")
            Run(Sub()
                    ' The menu's shortcuts reach these items while the list is still empty.
                    Main.tsmenuKidoku.PerformClick()
                    Main.tsmenuMidoku.PerformClick()
                    Main.tsmenuMarkOn1.PerformClick()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    SelectRows("A1", "A3")
                    Main.gridKidoku.PerformClick()
                    ' ReadFlag 1 means unread. Marking A1 and A3 read leaves only A2 at 1,
                    ' matching the node count of 1. tsmenuMidoku then sets A3 back to unread,
                    ' giving a count of 2. Finally treeAllKidoku clears every item, so the node
                    ' shows just "Alpha".
                    Assert.Equal(1L, Query("db/Alpha.db", "SELECT COUNT(*) FROM tItem WHERE ReadFlag=1"))
                    Assert.Equal("Alpha (1)", Node("Alpha").Text)
                    SelectRows("A3")
                    Main.tsmenuMidoku.PerformClick()
                    Assert.Equal(1L, Query("db/Alpha.db", "SELECT ReadFlag FROM tItem WHERE Title='A3'"))
                    Assert.Equal("Alpha (2)", Node("Alpha").Text)
                    Main.treeAllKidoku.PerformClick()
                    Assert.Equal(0L, Query("db/Alpha.db", "SELECT COUNT(*) FROM tItem WHERE ReadFlag=1"))
                    Assert.Equal("Alpha", Node("Alpha").Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MarksQueueTheEnabledMarksForSaving()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2")
            server("/pages/A1") = "<html><body>A1</body></html>"
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    ' Mark_Html is on, and the slash-separated Mht_Mark "0/1/0/0/0" enables only
                    ' the second of its five slots. So of marks 1 to 5, only mark 2 queues A1's
                    ' page in htSaveHtml, while MarkFlag follows each mark set.
                    htConfig("Mark_Html") = 1
                    htConfig("Mht_Mark") = "0/1/0/0/0"
                    For mark = 1 To 5
                        SelectRows("A1")
                        Main.ContextMenuStrip_Grid.Items("gridMarkOn" & mark).PerformClick()
                        Assert.Equal(CLng(mark), Query("db/Alpha.db", "SELECT MarkFlag FROM tItem WHERE Title='A1'"))
                        Assert.Equal(mark = 2, htSaveHtml.ContainsKey(server.Root & "pages/A1"))
                        ' Waiting for TimerThread to stop lets any queued save finish before the
                        ' next mark is set.
                        WaitUntil(Function() Not Main.TimerThread.Enabled)
                    Next
                    ' Exactly one HTML file results. Its name joins a date part, the mark number
                    ' 2, the feed title and the item title with underscores.
                    Assert.Equal({"2026-12-01_2_Alpha_A1.html"}, Directory.GetFiles("html").Select(Function(f) Path.GetFileName(f)).ToArray)
                    SelectRows("A1")
                    ' gridMarkOff resets A1's mark to 0, and A2, never marked, is 0 as well.
                    Main.gridMarkOff.PerformClick()
                    Assert.Equal(0L, Query("db/Alpha.db", "SELECT MarkFlag FROM tItem WHERE Title='A1'"))
                    Assert.Equal(0L, Query("db/Alpha.db", "SELECT MarkFlag FROM tItem WHERE Title='A2'"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CopyUrlsMemoAndDelete()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2", "A3")
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    SelectRows("A1", "A2")
                    Main.gridUrlCopy.PerformClick()
                    ' The clipboard holds one link per line. Sorting before the comparison keeps
                    ' the test independent of the order in which the selected rows were written.
                    Assert.Equal({server.Root & "pages/A1", server.Root & "pages/A2"}, Clipboard.GetText.Split({vbNewLine}, StringSplitOptions.None).OrderBy(Function(u) u).ToArray)

                    Choose("A2")
                    ' Expect is set up before the click that shows the memo dialog. Its handler
                    ' fills txtMemo and presses OK on that dialog.
                    Expect(Sub(dlg)
                               CType(dlg, FormMemo).txtMemo.Text = "to read"
                               Click(dlg, "OK")
                           End Sub)
                    Main.tsmenuMemo.PerformClick()
                    Assert.Equal("to read", Query("db/Alpha.db", "SELECT Memo FROM tItem WHERE Title='A2'"))
                    ' The memo is stored both in the database and in grid column 13.
                    Assert.Equal("to read", Row("A2").Cells(13).Value)

                    SelectRows("A1", "A3")
                    ' Deleting asks for confirmation, which is answered with OK. Afterwards only
                    ' A2 is left in the table and in the grid.
                    Expect(Sub(dlg) Click(dlg, "OK"))
                    Main.gridDel.PerformClick()
                    Assert.Equal("A2", Query("db/Alpha.db", "SELECT GROUP_CONCAT(Title) FROM tItem"))
                    Assert.Equal(1, Main.DataGridView.RowCount)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FindStepsThroughMatchesInTwoFeedsAndRefusesAnEmptyKeyword()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "Apple pie", "Banana")
            server("/b.xml") = server.Atom("Beta", "Cherry", "Apple tart")
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    SubscribeAndSelect(server, "b.xml", "Beta")
                    SelectNode("購読")
                    ' The root is selected before FormFind opens, and the two hits that follow
                    ' come from both Alpha and Beta.
                    Main.tsbtnFind.PerformClick()
                    Dim find = Application.OpenForms.OfType(Of FormFind).Single
                    ' The first btnFind click, with an empty keyword, shows a dialog that is
                    ' answered with OK.
                    Expect(Sub(dlg) Click(dlg, "OK"))
                    find.btnFind.PerformClick()
                    ' The lowercase keyword still matches "Apple pie" and "Apple tart", so the
                    ' match does not depend on letter case.
                    find.txtKeyword.Text = "apple"
                    Dim found As New List(Of String)
                    For i = 1 To 2
                        find.btnFind.PerformClick()
                        ' Each hit selects a feed node and a grid row, and column 2 holds the item
                        ' title. The results are sorted because the order of the two feeds is not
                        ' asserted.
                        found.Add(fncNodeHead(Main.TreeView.SelectedNode.Text) & ":" & Main.DataGridView.CurrentRow.Cells(2).Value)
                    Next
                    Assert.Equal({"Alpha:Apple pie", "Beta:Apple tart"}, found.OrderBy(Function(f) f).ToArray)
                    ' A third click finds nothing more: intFindWorkFlag is back to 0, and the
                    ' status line reports the 2 hits with "2件".
                    find.btnFind.PerformClick()
                    Assert.Equal(0, intFindWorkFlag)
                    Assert.Contains("2件", Main.tslblStatus.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ExtractFiltersTheList()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "Apple pie", "Banana", "Apple tart")
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    Main.tsbtnExtract.PerformClick()
                    Dim extract = Application.OpenForms.OfType(Of FormExtract).Single
                    ' The uppercase keyword keeps both apple titles and drops Banana.
                    extract.txtKeyword.Text = "APPLE"
                    extract.btnOk.PerformClick()
                    Assert.Equal({"Apple pie", "Apple tart"}, Main.DataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).OrderBy(Function(t) t).ToArray)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NextUnreadItemMovesOnToTheNextFeedThatHasOne()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1")
            server("/b.xml") = server.Rss20("Beta", "B1")
            server("/c.xml") = server.Rss20("Gamma", "C1")
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    SubscribeAndSelect(server, "b.xml", "Beta")
                    ' Beta is made fully read, so after Alpha the only other feed with an unread
                    ' item is Gamma.
                    Main.treeAllKidoku.PerformClick()
                    SubscribeAndSelect(server, "c.xml", "Gamma")
                    Main.tsmenuNextSelUnread.PerformClick()
                    ' Options' OK applies the settings again, which must keep the choice.
                    Expect(Sub(dlg) Click(dlg, "OK"))
                    Main.tsmenuOption.PerformClick()
                    Assert.Equal(1, CInt(htConfig("Next_Item")))
                    SelectNode("Alpha")
                    Choose("A1")
                    ' A1 was just chosen, so Alpha has nothing unread left. tsmenuNextItem
                    ' therefore passes over the read Beta, selects Gamma and opens C1, whose
                    ' column 6 then shows it read.
                    Main.tsmenuNextItem.PerformClick()
                    Assert.Equal("Gamma", fncNodeHead(Main.TreeView.SelectedNode.Text))
                    Assert.Equal(0L, CLng(Row("C1").Cells(6).Value))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FolderShowsItsFeedsItemsInBothFolderModes()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2")
            server("/b.xml") = server.Rss20("Beta", "B1")
            Run(Sub()
                    ' Selecting News before each Subscribe puts both feeds in that folder.
                    MakeFolder("News")
                    For Each feed In {"a.xml", "b.xml"}
                        SelectNode("News")
                        Subscribe(server.Root & feed)
                    Next
                    SelectNode("Alpha")
                    SelectRows("A1")
                    ' A1 is made read and then given mark 1, so it is both read and marked.
                    Main.gridKidoku.PerformClick()
                    SelectRows("A1")
                    Main.gridMarkOn1.PerformClick()
                    SelectNode("News")
                    Dim titles = Function() Main.DataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).OrderBy(Function(t) t).ToArray
                    ' In the first folder mode only the unread A2 and B1 are listed. After
                    ' tsbtnFolderSel, Alpha is selected in between so that selecting News again
                    ' reloads the grid, which now also lists A1.
                    Assert.Equal({"A2", "B1"}, titles())
                    Main.tsbtnFolderSel.PerformClick()
                    SelectNode("Alpha")
                    SelectNode("News")
                    Assert.Equal({"A1", "A2", "B1"}, titles())
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnTheReadOrMarkHeaderSortsUnreadOrMarkedFirst()
        Using server As New LocalServer
            server("/a.xml") = server.Rss20("Alpha", "A1", "A2", "A3")
            Run(Sub()
                    SubscribeAndSelect(server, "a.xml", "Alpha")
                    ' A left click on a column's header, as the mouse gives it to the grid.
                    Dim clickHeader = Sub(column As Integer)
                                          ' Row index -1 is the header row, so this is the
                                          ' column's header cell, and the point 5 pixels inside it
                                          ' falls on that header.
                                          Dim header = Main.DataGridView.GetCellDisplayRectangle(column, -1, False)
                                          Dim at As New MouseEventArgs(MouseButtons.Left, 1, header.X + 5, header.Y + 5, 0)
                                          ' The three protected mouse handlers are invoked in the
                                          ' order that a real left click produces them.
                                          For Each name In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                                              GetType(DataGridView).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.DataGridView, {at})
                                          Next
                                          Pump()
                                      End Sub
                    ' flags reads one column of every row as numbers, in display order.
                    Dim flags = Function(index As Integer) Main.DataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells(index).Value)).ToArray
                    SelectRows("A3")
                    Main.gridKidoku.PerformClick()
                    clickHeader(0)
                    ' After A3 is read, clicking header 0 places the two rows with 1 in column 18
                    ' ahead of A3's 0.
                    Assert.Equal({1L, 1L, 0L}, flags(18))
                    SelectRows("A3")
                    Main.gridMarkOn2.PerformClick()
                    ' The mark sort uses the marks the list was loaded with.
                    SelectNode("購読")
                    SelectNode("Alpha")
                    clickHeader(1)
                    ' After the reload, clicking header 1 places A3's mark 2 in column 19 first,
                    ' ahead of the two unmarked rows.
                    Assert.Equal({2L, 0L, 0L}, flags(19))
                End Sub)
        End Using
    End Sub
End Class
