Imports System.Reflection
Imports WindowsApplication1

''' <summary>The results window's graphs, driven by the mouse events a user raises.</summary>
<Collection("UI")>
Public Class Form2GraphTests
    Private f As Form2

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test opens its own Form2: Button3 on
        ' TabPage2 goes through Modal, and Last takes the final Form2 in the list.
        StartWith("BXM100-2V12")
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage2)
        Modal(Sub() Main.Button3.PerformClick())
        f = OpenOf(Of Form2)().Last
    End Sub

    Private Function F2(Of T)(name As String) As T
        ' Reads a non-public field of the window through Field and casts it to T. In the arrays
        ' read this way, the first index picks the graph, matching npic.
        Return CType(Field(f, name), T)
    End Function

    Private Sub Mouse(kind As String, b As MouseButtons, p As Point, Optional npic As Integer = 0)
        Dim box As PictureBox = {f.PictureBox1, f.PictureBox2, f.PictureBox3}(npic)
        ' OnMouseDown, OnMouseMove and OnMouseUp are protected on Control, so they are called by
        ' reflection. This raises the box's own mouse handlers with a click count of 1 and a wheel
        ' delta of 0.
        GetType(Control).GetMethod("OnMouse" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New MouseEventArgs(b, 1, p.X, p.Y, 0)})
    End Sub

    Private Sub Click(b As MouseButtons, p As Point, Optional npic As Integer = 0)
        Run(Sub()
                ' Down and up at one point with no move in between, both inside a single Run.
                Mouse("Down", b, p, npic)
                Mouse("Up", b, p, npic)
            End Sub)
    End Sub

    ''' <summary>A point at fractions (fx, fy) of the first graph's plot area, y from the top.</summary>
    Private Function At(fx As Double, fy As Double) As Point
        Dim r = F2(Of Integer()()())("picrange")(0)
        ' picrange(0) holds the pixel bounds of each axis. With x bounds of 50 to 450, fx = 0.2
        ' gives 50 + 0.2 × 400 = 130; fractional pixels are rounded when converted to Integer.
        Return New Point(r(0)(0) + fx * (r(0)(1) - r(0)(0)), r(1)(0) + fy * (r(1)(1) - r(1)(0)))
    End Function

    Private Function Middle(box As Integer()()) As Point
        ' Integer division gives the centre of a box; for example, x from 10 to 21 gives 15.
        Return New Point((box(0)(0) + box(0)(1)) \ 2, (box(1)(0) + box(1)(1)) \ 2)
    End Function

    Private Function Clip() As String
        Return Run(Function() Clipboard.GetText())
    End Function

    <Fact>
    Public Sub DragZoomsClickReadsLongPressSnapsAndFullRangeRestores()
        ' ToArray copies the x range, so the later zoom can't change this baseline.
        Dim full = F2(Of Double()()())("newrange")(0)(0).ToArray
        Run(Sub()
                ' A drag from 0.2 to 0.6 of the width zooms x to that part of the range; with a
                ' full range of 0 to 10, that is 2 to 6. Both axistag entries are set.
                Mouse("Down", MouseButtons.Left, At(0.2, 0.2))
                Mouse("Move", MouseButtons.Left, At(0.6, 0.8))
                Mouse("Up", MouseButtons.Left, At(0.6, 0.8))
            End Sub)
        Dim zoom = F2(Of Double()()())("newrange")(0)(0)
        Assert.Equal({True, True}, F2(Of Boolean()())("axistag")(0))
        Assert.Equal(full(0) + 0.2 * (full(1) - full(0)), zoom(0), 3)
        Assert.Equal(full(0) + 0.6 * (full(1) - full(0)), zoom(1), 3)

        Click(MouseButtons.Left, At(0.5, 0.5))
        Dim read = Clip().Split(vbTab)
        Assert.Equal((zoom(0) + zoom(1)) / 2, CDbl(read(0)), 3)

        ' A press held 700 ms before release must give a reading equal to one stored data point of
        ' some curve. Its x and y are compared with that point's x and y as strings.
        Run(Sub() Mouse("Down", MouseButtons.Left, At(0.5, 0.5)))
        Threading.Thread.Sleep(700)
        Run(Sub() Mouse("Up", MouseButtons.Left, At(0.5, 0.5)))
        read = Clip().Split(vbTab)
        Dim x = F2(Of Double()()()())("x")(0)
        Assert.Contains(Enumerable.Range(0, x(0).Length), Function(c) Enumerable.Range(0, x(0)(c).Length).Any(Function(j) CStr(x(0)(c)(j)) = read(0) And CStr(x(1)(c)(j)) = read(1)))

        Click(MouseButtons.Right, At(0.5, 0.5))
        Run(Sub() f.PlotFullRangeToolStripMenuItem.PerformClick())
        Assert.Equal({False, False}, F2(Of Boolean()())("axistag")(0))
        Assert.Equal(full, F2(Of Double()()())("newrange")(0)(0))
        Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub LegendBringsCurveToTopAndItsMenuCopiesAndFocuses()
        Dim legend = F2(Of Integer()()()())("caprange")(0)
        ' caprange(0) holds one legend box per curve. Clicking box 0 moves curve 0 to the end of
        ' plotsort(0).
        Click(MouseButtons.Left, Middle(legend(0)))
        Assert.Equal(0, F2(Of Integer()())("plotsort")(0).Last)

        Click(MouseButtons.Right, Middle(legend(1)))
        Run(Sub() f.ThisCurveToolStripMenuItem.PerformClick())
        Dim lines = Clip().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal("Tj(FWD)", lines(0))
        ' The first line names the curve, and the copy has two lines more than the curve has
        ' points.
        Assert.Equal(F2(Of Double()()()())("x")(0)(0)(1).Length + 2, lines.Length)
        Run(Sub() f.EveryCurveToolStripMenuItem1.PerformClick())
        ' Each curve name heads two tab-separated columns.
        Assert.StartsWith("Tj(IGBT)" & vbTab & vbTab & "Tj(FWD)" & vbTab, Clip())
        Run(Sub() f.FocusOnThisCurveToolStripMenuItem.PerformClick())
        Assert.Equal(1, F2(Of Integer())("readplot")(0))
        Run(Sub() f.BringToTopToolStripMenuItem.PerformClick())
        Assert.Equal(1, F2(Of Integer()())("plotsort")(0).Last)

        Run(Sub() f.CopyDataToClipboardToolStripMenuItem.PerformClick())
        Assert.Contains("module type" & vbTab & "BXM100-2V12", Clip())
        Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' Fills the axis dialog once and presses its range button after the answer returns, so that a
    ''' message it raises is read too. A second visit closes the dialog.
    ''' </summary>
    Private Function Range(lo As String, hi As String, log As Boolean) As Func(Of Form, Boolean)
        Dim visits = 0
        Return Function(d)
                   Dim r = TryCast(d, Form3)
                   If r Is Nothing Then Return False
                   visits += 1
                   If visits > 1 Then Return False
                   r.RadioButton1.Checked = log
                   r.TextBox1.Text = lo
                   r.TextBox2.Text = hi
                   ' Button1.PerformClick is queued through BeginInvoke rather than called here.
                   r.BeginInvoke(New Action(AddressOf r.Button1.PerformClick))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub AxisLabelsOpenForm3ForRangeAndLogScale()
        Dim axis = F2(Of Integer()()()())("axisrange")(0)
        ' Bounds entered high-first come back sorted as 0.01 and 0.02, and axistag marks the x
        ' axis as set by hand.
        Modal(Sub() Mouse("Down", MouseButtons.Left, Middle(axis(0))), Range("0.02", "0.01", False))
        Assert.Equal({0.01, 0.02}, F2(Of Double()()())("newrange")(0)(0))
        Assert.True(F2(Of Boolean()())("axistag")(0)(0))

        ' A bound of 0 on a log scale is refused with a message and leaves the axis linear.
        Dim texts = Modal(Sub() Mouse("Down", MouseButtons.Left, Middle(axis(1))), Range("0", "200", True))
        Assert.Contains(texts, Function(t) t.Contains("positive"))
        Assert.False(F2(Of Boolean()())("logtag")(0)(1))

        Modal(Sub() Mouse("Down", MouseButtons.Left, Middle(axis(1))), Range("1", "200", True))
        Assert.True(F2(Of Boolean()())("logtag")(0)(1))
        Assert.Equal({1.0, 200}, F2(Of Double()()())("newrange")(0)(1))

        ' A right click on the x-axis label clears its hand-set flag.
        Run(Sub() Mouse("Down", MouseButtons.Right, Middle(axis(0))))
        Assert.False(F2(Of Boolean()())("axistag")(0)(0))
        Run(Sub() f.Close())
    End Sub
End Class
