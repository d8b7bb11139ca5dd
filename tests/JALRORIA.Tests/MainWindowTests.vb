<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainWindowTests
    <Fact>
    Public Sub NewWindowOpensNumberedChildrenAndCloseAllClosesThem()
        Using main As New Global.JALRORIA.JALRORIA()
            main.Show()
            main.NewWindowToolStripMenuItem.PerformClick()
            main.NewWindowToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal({"視窗 1", "視窗 2"}, main.MdiChildren.Select(Function(f) f.Text).OrderBy(Function(t) t).ToArray())
            main.CascadeToolStripMenuItem.PerformClick()
            main.CloseAllToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Empty(main.MdiChildren)
        End Using
    End Sub
End Class
