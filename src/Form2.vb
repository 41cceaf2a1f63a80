''' <summary>
''' Histogram of the true thetas in form1's ThetaGrid (column 1), in 20 bins from the lowest to
''' the highest value.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim thetas As New List(Of Double)
        For Each row As DataGridViewRow In form1.ThetaGrid.Rows
            If Not row.IsNewRow Then thetas.Add(CDbl(row.Cells(1).Value))
        Next

        Dim pane As ZedGraph.GraphPane = ZedGraphControl1.GraphPane
        pane.CurveList.Clear()
        pane.Title.Text = "Histogram of True Thetas (N = " & thetas.Count & ")"
        pane.XAxis.Title.Text = "Theta"
        pane.YAxis.Title.Text = "Frequency"

        Const nBins As Integer = 20
        Dim lowest As Double = thetas.Min
        Dim width As Double = (thetas.Max - lowest) / nBins
        ' When every theta is equal the width would be 0; using 1 avoids dividing by zero and puts
        ' every value in bin 0.
        If width = 0 Then width = 1
        Dim counts(nBins - 1) As Double
        For Each t In thetas
            ' The highest theta lands exactly on index nBins, so it is clamped into the last bin.
            ' Example: lowest 0, highest 2 and width 0.1 give 20 for t = 2, clamped to 19.
            counts(Math.Min(nBins - 1, CInt(Math.Floor((t - lowest) / width)))) += 1
        Next
        Dim points As New ZedGraph.PointPairList
        For k = 0 To nBins - 1
            ' Each bar sits at its bin centre: lowest -2 and width 0.2 put bin 0 at -1.9.
            points.Add(lowest + (k + 0.5) * width, counts(k))
        Next

        pane.AddBar("Theta", points, Color.SteelBlue)
        pane.BarSettings.MinClusterGap = 0
        pane.Legend.IsVisible = False
        ZedGraphControl1.AxisChange()
        ZedGraphControl1.Invalidate()
    End Sub

End Class
