''' <summary>
''' These tests check the main window's layout, menus and dialogs. They open New, About and Exit,
''' Browse for the output path, the theta histogram, and the item curve plot. Where a child form is
''' shown, the callback given to Dialogs reads its controls while it is open, such as AboutBox1's
''' version label or the ZedGraph curves in Form2 and Form3.
''' </summary>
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
    Sub NewClearsExitClosesAboutOpens()
        WithForm(
            Sub(f)
                f.TextBox_n.Text = "5" : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
                f.Button5.PerformClick()
                f.TextBox4.Text = "out.txt"
                ' New empties the examinee count, the output path and the grid. The count below
                ' leaves out the grid's new-row placeholder.
                f.ToolStripMenuItem3.PerformClick()
                Assert.Equal("", f.TextBox_n.Text)
                Assert.Equal("", f.TextBox4.Text)
                Assert.Equal(0, f.ThetaGrid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

                Dim version As String = Nothing
                Assert.Equal({"About MSTGen"}, Dialogs(Sub() f.AboutToolStripMenuItem2.PerformClick(), Sub(about) version = CType(about, AboutBox1).LabelVersion.Text))
                Assert.StartsWith("Version 1.0", version)

                ' Exit closes and disposes the form.
                f.ExitToolStripMenuItem.PerformClick()
                Assert.True(f.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Sub BrowseSetsOutputPath()
        WithForm(
            Sub(f)
                Dim target = TempFile("browse.txt")
                If File.Exists(target) Then File.Delete(target)
                f.TabControl1.SelectedIndex = 2
                Dialogs(Sub() f.Button2.PerformClick(), FileAnswer(target))
                Assert.Equal(target, f.TextBox4.Text)
            End Sub)
    End Sub

    <Fact>
    Sub HistogramShowsTheThetas()
        WithForm(
            Sub(f)
                ' Button4 with no thetas shows Plotting Aborted.
                Assert.Equal({"Plotting Aborted"}, Dialogs(Sub() f.Button4.PerformClick()))
                f.TextBox_n.Text = "300" : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
                f.Button5.PerformClick()
                Dim counts As Double() = Nothing
                Dialogs(Sub() f.Button4.PerformClick(),
                        Sub(histogram) counts = CType(CType(histogram, Form2).ZedGraphControl1.GraphPane.CurveList(0).Points, ZedGraph.PointPairList).Select(Function(p) p.Y).ToArray)
                ' The histogram has 20 bins whose counts add up to 300, so every theta lands in
                ' some bin.
                Assert.Equal(20, counts.Length)
                Assert.Equal(300.0, counts.Sum)
            End Sub)
    End Sub

    <Fact>
    Sub PlotDrawsTheItemCurves()
        WithForm(
            Sub(f)
                ' Button7 with no items in the pool shows Error.
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button7.PerformClick()))
                Invoke(f, "ReadInItem", TempFile("plot.wgix", Bank(25)))
                Dim curves As ZedGraph.CurveList = Nothing
                Dialogs(Sub() f.Button7.PerformClick(), Sub(plot) curves = CType(plot, Form3).ZedGraphControl1.GraphPane.CurveList)
                ' Item 25 has a = 1.2, b = 2 and c = 0.1. At theta equal to b, the 3PL gives c +
                ' (1 - c)/2 = 0.55. Index 0 sits at theta -4 and index 60 at theta 2, so the
                ' points are spaced 0.1 apart.
                Assert.Equal(25, curves.Count)
                ' Item 25 (b = 2, c = 0.1) is at 0.55 at theta 2 and near c at theta -4.
                Assert.Equal(0.55, curves(24).Points(60).Y, 2)
                Assert.InRange(curves(24).Points(0).Y, 0.1, 0.101)

                f.ItemBox.SelectedIndices.Add(0) : f.ItemBox.SelectedIndices.Add(4)
                Dialogs(Sub() f.Button7.PerformClick(), Sub(plot) curves = CType(plot, Form3).ZedGraphControl1.GraphPane.CurveList)
                ' Once items are selected, only they are plotted, each labelled with its item
                ' number and model.
                Assert.Equal({"Item 1 (3PLM)", "Item 5 (3PLM)"}, curves.Select(Function(x) x.Label.Text).ToArray)
            End Sub)
    End Sub
End Class
