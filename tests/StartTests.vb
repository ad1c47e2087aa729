''' <summary>
''' Starts the program on an empty data folder and checks the bare root node, the single tab and the
''' created db folder. It then toggles auto scroll, quits with KeepData set, and restarts to find
''' Auto_Scroll saved as 1.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartsOnEmptyDataFolderAndKeepsSettingsSavedAtQuit()
        Run(Sub()
                Assert.Equal("購読", Main.TreeView.Nodes(0).Text)
                Assert.Equal(0, Main.TreeView.Nodes(0).Nodes.Count)
                Assert.Equal(1, Main.TabControl.TabCount)
                Assert.True(Directory.Exists("db"))
                Main.tsbtnAutoScroll.PerformClick()
                Main.Close()
                Pump()
                KeepData = True
            End Sub)
        Run(Sub() Assert.Equal(1, CInt(htConfig("Auto_Scroll"))))
    End Sub
End Class
