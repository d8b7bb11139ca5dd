<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests in this collection change the program's shared state (全域變數 and the default forms), so
''' they must not run alongside other tests that do the same.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests
    <Fact>
    Public Sub NewWindowOpensNumberedChildrenAndCloseAllClosesThem()
        Using main As New Global.JALRORIA.JALRORIA()
            main.Show()
            main.NewWindowToolStripMenuItem.PerformClick()
            main.NewWindowToolStripMenuItem.PerformClick()
            Application.DoEvents()
            ' The titles are sorted before comparing, so the assertion does not depend on the
            ' order of MdiChildren.
            Assert.Equal({"視窗 1", "視窗 2"}, main.MdiChildren.Select(Function(f) f.Text).OrderBy(Function(t) t).ToArray())
            main.CascadeToolStripMenuItem.PerformClick()
            main.CloseAllToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Empty(main.MdiChildren)
        End Using
    End Sub

    <Fact>
    Public Sub SharedProgressStepsOverTheMainWindowBarAndStopsAtItsEnd()
        全域變數.最終數 = 0
        全域變數.資料數 = 6
        For i = 1 To 5
            全域變數.主畫面.進度條()
        Next
        Dim bar = Global.JALRORIA.My.MyProject.Forms.JALRORIA.ToolStripProgressBar1
        Assert.Equal(8335, bar.Value)
        全域變數.主畫面.進度條()
        ' The sixth of six steps brings the bar exactly to its maximum of 10000.
        Assert.Equal(10000, bar.Value)
        Assert.Equal(bar.Maximum, bar.Value)
    End Sub
End Class
