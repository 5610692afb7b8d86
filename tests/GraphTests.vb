Imports WindowsApplication1

Public Class GraphTests
    ''' <summary>
    ''' The background is transparent, so any pixel with nonzero alpha was painted.
    ''' </summary>
    Private Shared Function Drawn(b As Bitmap, x As Integer, y As Integer) As Boolean
        Return b.GetPixel(x, y).A <> 0
    End Function

    <Fact>
    Public Sub CurveIsCutAtThePlotBorder()
        ' y = x from -1 to 2 on a 0..1 by 0..1 range: drawn on the diagonal, nothing in the margin.
        Dim b = Graph.curveplot({New Double() {-1, 2}, New Double() {-1, 2}}, {New Double() {0, 1}, New Double() {0, 1}},
                                {100, 100}, {0}, {False, False}, 0, 5)
        ' The width is the 100-pixel plot plus the margin of 5, passed as the last argument, on
        ' each side.
        Assert.Equal(110, b.Width)
        ' (55, 55) is the plot's centre, where y = x passes through 0.5.
        Assert.True(Drawn(b, 55, 55))
        ' Both corners lie in the margin, where the cut curve must leave nothing.
        Assert.False(Drawn(b, 1, 108))
        Assert.False(Drawn(b, 108, 1))
    End Sub

    <Fact>
    Public Sub SegmentWhollyOutsideIsNotDrawn()
        ' x runs from 2 to 3, wholly right of the 0..1 range, so row 55 (y = 0.5) stays empty.
        Dim b = Graph.curveplot({New Double() {2, 3}, New Double() {0.5, 0.5}}, {New Double() {0, 1}, New Double() {0, 1}},
                                {100, 100}, {0}, {False, False}, 0, 5)
        For x = 0 To b.Width - 1
            Assert.False(Drawn(b, x, 55))
        Next
    End Sub

    <Fact>
    Public Sub LogAxisPlacesADecadeMidway()
        ' The second flag sets the y axis to log scale, so on 1..100 with no margin, y = 10 lands
        ' on row 50.
        Dim b = Graph.curveplot({New Double() {1, 100}, New Double() {10, 10}}, {New Double() {1, 100}, New Double() {1, 100}},
                                {100, 100}, {0}, {False, True}, 0, 0)
        Assert.True(Drawn(b, 50, 50))
        Assert.False(Drawn(b, 50, 20))
    End Sub

    <Fact>
    Public Sub EverySeriesGetsItsOwnStrip()
        Dim pens = Graph.penset()
        Dim t = New Double() {0, 1, 2}
        Dim b = Graph.makegraph2({300, 300}, {"Time [sec]", ""}, {"a", "b"}, {0, 1}, {New Double()() {t, t}, New Double()() {New Double() {1, 2, 3}, New Double() {500, 100, 900}}}, 2)
        Dim rows = Enumerable.Range(0, 300).Where(Function(y) Enumerable.Range(0, 300).Any(Function(x) b.GetPixel(x, y).ToArgb = pens(1).Color.ToArgb)).ToList
        Dim rows0 = Enumerable.Range(0, 300).Where(Function(y) Enumerable.Range(0, 300).Any(Function(x) b.GetPixel(x, y).ToArgb = pens(0).Color.ToArgb)).ToList
        Assert.NotEmpty(rows0)
        Assert.NotEmpty(rows)
        ' Every row painted in the first pen's colour lies above every row painted in the
        ' second's, so the two series get separate strips.
        Assert.True(rows0.Max < rows.Min)
    End Sub
End Class
