Imports MSTGen

Public Class MainWindowTests
    <Fact>
    Sub MainWindowOpensWhole()
        WithForm(
            Sub(f)
                Assert.Equal(3, f.TabControl1.TabPages.Count)
                Assert.Equal({"&File", "&About"}, f.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(x) x.Text).ToArray)
                Assert.True(f.StatusStrip1.Visible)
                Assert.NotNull(f.Icon)
                Assert.NotNull(f.ToolStripMenuItem4.Image)
                Assert.Equal("Ready", f.ToolStripStatusLabel15.Text)
            End Sub)
    End Sub

    <Fact>
    Sub MessageBoxIsSeen()
        WithForm(
            Sub(f)
                Dim seen = Dialogs(Sub() f.Button4.PerformClick())
                Assert.Equal({"Plotting Aborted"}, seen)
            End Sub)
    End Sub
End Class
