''' <summary>
''' Item response functions of form1's item bank (the items selected in ItemBox, or all of them),
''' P = c + (1 - c) / (1 + exp(-D a (theta - b))) from form1's a, b, c and D.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim items As New List(Of Integer)
        For Each index As Integer In form1.ItemBox.SelectedIndices
            items.Add(index + 1)
        Next
        If items.Count = 0 Then items.AddRange(Enumerable.Range(1, form1.m))

        Dim pane As ZedGraph.GraphPane = ZedGraphControl1.GraphPane
        pane.CurveList.Clear()
        pane.Title.Text = "Item Response Functions (" & items.Count & " items)"
        pane.XAxis.Title.Text = "Theta"
        pane.YAxis.Title.Text = "P(Theta)"
        pane.YAxis.Scale.Min = 0
        pane.YAxis.Scale.Max = 1

        For Each i In items
            Dim a As Double = form1.a(i, 1), b As Double = form1.b(i, 1), c As Double = form1.c(i, 1)
            Dim points As New ZedGraph.PointPairList
            For theta As Double = -4 To 4.0001 Step 0.1
                points.Add(theta, c + (1 - c) / (1 + Math.Exp(-form1.D * a * (theta - b))))
            Next
            pane.AddCurve("Item " & i & " (" & form1.model(i) & ")", points, Color.FromArgb(CInt(60 + (i * 53) Mod 180), CInt((i * 97) Mod 200), CInt((i * 31) Mod 220)), ZedGraph.SymbolType.None)
        Next

        pane.Legend.IsVisible = items.Count <= 10
        ZedGraphControl1.AxisChange()
        ZedGraphControl1.Invalidate()
    End Sub

End Class
