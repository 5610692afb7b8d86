' Builds three interactive charts from one calculation result and handles the mouse and menu
' actions on them. graphparameterset turns the per-sample arrays in the fields into x/y curve
' sets, axis titles and curve names, chosen by caltag and calhsink, and then draws every chart
' once. Each chart's state lives in arrays indexed by chart number; graphredraw passes all of it
' to graphdraw, and the mouse handlers pass it to picturebox_down, picturebox_move and
' picturebox_up. pic_mouse_down stores the clicked chart and curve in sel, and the context-menu
' handlers act on whatever was last clicked. graphparameterset has to run before any redraw or
' mouse event, because it allocates the per-chart arrays the other methods index.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private data(Form1.ndatcolumn - 1) As String
    Private cyclic As Boolean
    ''' <summary>
    ''' One value per sample; graphparameterset reads these as curve data and, for caltag 2, as
    ''' candidate x axes.
    ''' </summary>
    Private fo(), ic(), fc(), pf(), modr(), vcc(), modarm(), rgon(), rgoff() As Double
    Private igbtloss(), fwdloss(), iviloss(), ivdloss(), onloss(), offloss(), rrloss() As Double
    Private tigbt(), tfwd(), tcase(), tfin(), tigbtmax(), tfwdmax(), tcasemax(), tfinmax() As Double
    Private tigbtmin(), tfwdmin(), tcasemin(), tfinmin() As Double

    ''' <summary>
    ''' Indexed by chart, then axis, then two pairs of two values; allocated in graphparameterset
    ''' and passed to the drawing and mouse helpers.
    ''' </summary>
    Private axisrange(numpic - 1)()()() As Integer
    Private caprange(numpic - 1)()()() As Integer
    Private dpix(numpic - 1)() As Integer
    Private axistag(numpic - 1)() As Boolean
    Private logtag(numpic - 1)() As Boolean
    Private newrange(numpic - 1)()() As Double
    ''' <summary>
    ''' Curve a chart focuses on, passed to picturebox_up, or -1 for all curves.
    ''' </summary>
    Private readplot(numpic - 1) As Integer
    ''' <summary>
    ''' Chart number and curve index from the last mouse-down that opened a context menu; the curve
    ''' is -1 when the chart-level menu was opened.
    ''' </summary>
    Private sel() As Integer
    ''' <summary>
    ''' Element 0 of each pair holds the drag start, x in the first pair and y in the second;
    ''' graphparameterset resets both pairs to -1.
    ''' </summary>
    Private mouserange(1)() As Integer
    ''' <summary>
    ''' Set when a mouse-down starts a drag, together with the Timer value at that moment, and both
    ''' are handed to picturebox_up.
    ''' </summary>
    Private msdown As Boolean, mstime As Double
    Private reaxis As Boolean

    Private plotname(numpic - 1)() As String, plottips(numpic - 1)() As String, unit(numpic - 1)() As String
    Private title(numpic - 1)() As String
    ''' <summary>
    ''' Indexed as chart, 0 for x values or 1 for y values, curve, sample.
    ''' </summary>
    Private x(numpic - 1)()()() As Double
    Private addline(numpic - 1)()() As String

    ''' <summary>
    ''' Per-chart bitmaps passed to graphdraw; the clear and full-range menu items replace overpic
    ''' with a blank bitmap.
    ''' </summary>
    Private frame(numpic - 1), curve(numpic - 1)(), overpic(numpic - 1) As Bitmap

    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label

    Private Sub graphparameterset()
        ' The order matches labelx and labelu, so blanknum picks the swept array and its label at
        ' the same index.
        Dim inputs()() As Double = {fo, fc, ic, pf, modr, vcc, rgon, rgoff}
        Dim g(numpic - 1)()() As Double

        ' This scales fc in place, for example 5000 to 5. The array inputs holds references to the
        ' same arrays, so inputs(1) also sees the scaled values. Running this method twice would
        ' divide again.
        For i As Integer = 0 To nsamp - 1
            fc(i) /= 1000
        Next i
        For i As Integer = 0 To numpic - 1
            ReDim Me.title(i)(1), unit(i)(1)
            ' axis_title is an underscore-separated list with two titles per chart, x then y, so
            ' chart 1 takes parts 2 and 3.
            Me.title(i)(0) = msg(0)("axis_title").Split("_"c)(i * 2)
            Me.title(i)(1) = msg(0)("axis_title").Split("_"c)(i * 2 + 1)
            ' The unit is the second space-separated word of the title, so every title needs at
            ' least one space or Split(...)(1) throws.
            Me.unit(i)(0) = Me.title(i)(0).Split(" "c)(1)
            Me.unit(i)(1) = Me.title(i)(1).Split(" "c)(1)
            gmargin(i) = 2
        Next i
        With Form1
            Dim labelx As Label() = {.Label29, .Label30, .Label31, .Label32, .Label33, .Label34, .Label35, .Label36}
            Dim labelu As Label() = {.Label37, .Label39, .Label40, .Label40, .Label40, .Label43, .Label44, .Label45}
            ' For caltag 2, the x axis of all three charts shows the swept parameter chosen by
            ' blanknum. For blanknum 3 and 4 the title gets no unit and unit stays empty.
            If caltag = 2 Then
                For i As Integer = 0 To numpic - 1
                    Me.title(i)(0) = labelx(blanknum).Text
                    Dim units As String = ""
                    If (blanknum <> 3) And (blanknum <> 4) Then
                        units = labelu(blanknum).Text
                        Me.title(i)(0) += " " + units
                    End If
                    Me.unit(i)(0) = units
                Next i
            End If
        End With
        ' Point count: caltag 0 gives two cycles plus a closing point, e.g. nsamp 100 gives 201;
        ' caltag 1 gives 101 when cyclic and 100 otherwise; every other caltag keeps nsamp.
        Dim nx As Integer = nsamp
        If caltag = 0 Then
            nx = nx * 2 + 1
        ElseIf caltag = 1 Then
            nx = nx + 1
            If Not cyclic Then
                nx = nx - 1
            End If
        End If
        Dim xaxis(nx - 1) As Double
        If caltag = 2 Then
            For i As Integer = 0 To nx - 1
                ' The swept input array must hold at least nsamp values.
                xaxis(i) = inputs(blanknum)(i)
            Next i
        Else
            For i As Integer = 0 To nx - 1
                ' Even time steps over one cycle; for example t1cycle 0.02 and nsamp 100 give
                ' steps of 0.0002, so 201 points end at 0.04.
                xaxis(i) = t1cycle / nsamp * i
            Next i
        End If
        ' Chart 0 shows temperatures: hp selects the message keys Curve_textN and Curve_tipsN, and
        ' npen selects the pen for the curve at the same position in g(0); caltag 1 and 2 add the
        ' max and min arrays, and calhsink adds the tfin curves.
        If ((caltag = 1) Or (caltag = 2)) And calhsink Then
            npen(0) = {0, 5, 10, 1, 6, 11, 2, 7, 12, 3, 8, 13}
            g(0) = {tigbt, tigbtmax, tigbtmin, tfwd, tfwdmax, tfwdmin, tcase, tcasemax, tcasemin, tfin, tfinmax, tfinmin}
            Dim hp() As Integer = {4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15}
            ReDim plotname(0)(hp.Count - 1), plottips(0)(hp.Count - 1)
            For i As Integer = 0 To hp.Count - 1
                plotname(0)(i) = msg(0)("Curve_text" & hp(i))
                plottips(0)(i) = msg(0)("Curve_tips" & hp(i))
            Next i
        ElseIf ((caltag = 1) Or (caltag = 2)) And Not calhsink Then
            npen(0) = {0, 5, 10, 1, 6, 11, 2, 7, 12}
            g(0) = {tigbt, tigbtmax, tigbtmin, tfwd, tfwdmax, tfwdmin, tcase, tcasemax, tcasemin}
            Dim hp() As Integer = {4, 5, 6, 7, 8, 9, 10, 11, 12}
            ReDim plotname(0)(hp.Count - 1), plottips(0)(hp.Count - 1)
            For i As Integer = 0 To hp.Count - 1
                plotname(0)(i) = msg(0)("Curve_text" & hp(i))
                plottips(0)(i) = msg(0)("Curve_tips" & hp(i))
            Next i
        ElseIf calhsink Then
            npen(0) = {0, 1, 2, 3}
            g(0) = {tigbt, tfwd, tcase, tfin}
            Dim hp() As Integer = {0, 1, 2, 3}
            ReDim plotname(0)(hp.Count - 1), plottips(0)(hp.Count - 1)
            For i As Integer = 0 To hp.Count - 1
                plotname(0)(i) = msg(0)("Curve_text" & hp(i))
                plottips(0)(i) = msg(0)("Curve_tips" & hp(i))
            Next i
        Else
            npen(0) = {0, 1, 2}
            g(0) = {tigbt, tfwd, tcase}
            Dim hp() As Integer
            hp = {0, 1, 2}
            ReDim plotname(0)(hp.Count - 1), plottips(0)(hp.Count - 1)
            For i As Integer = 0 To hp.Count - 1
                plotname(0)(i) = msg(0)("Curve_text" & hp(i))
                plottips(0)(i) = msg(0)("Curve_tips" & hp(i))
            Next i
        End If
        ' Chart 1 always shows the two loss totals.
        npen(1) = {0, 1}
        g(1) = {igbtloss, fwdloss}
        Dim hp1() As Integer = {16, 20}
        ReDim plotname(1)(hp1.Count - 1), plottips(1)(hp1.Count - 1)
        For i As Integer = 0 To hp1.Count - 1
            plotname(1)(i) = msg(0)("Curve_text" & hp1(i))
            plottips(1)(i) = msg(0)("Curve_tips" & hp1(i))
        Next i
        ' Chart 2 shows the loss breakdown, except for caltag 1, where it shows the input arrays
        ' named by this form's labels.
        If caltag <> 1 Then
            npen(2) = {0, 5, 2, 7, 1, 6, 3}
            g(2) = {igbtloss, iviloss, onloss, offloss, fwdloss, ivdloss, rrloss}
            Dim hp2() As Integer = {16, 17, 18, 19, 20, 21, 22}
            ReDim plotname(2)(hp2.Count - 1), plottips(2)(hp2.Count - 1)
            For i As Integer = 0 To hp2.Count - 1
                plotname(2)(i) = msg(0)("Curve_text" & hp2(i))
                plottips(2)(i) = msg(0)("Curve_tips" & hp2(i))
            Next i
        Else
            npen(2) = {0, 1, 2, 3, 4, 5, 6}
            g(2) = {fo, fc, ic, pf, modr, vcc, modarm}
            Dim labels As Label() = {Label1, Label2, Label3, Label4, Label5, Label6, Label9}
            ReDim plotname(2)(6)
            For i As Integer = 0 To 6
                ' Bare CR breaks in the label text become CR LF pairs in the curve names.
                plotname(2)(i) = labels(i).Text.Replace(vbCr, vbCrLf)
            Next i
            ' Passed to graphdraw as its first argument for chart 2.
            Me.manyplot(2) = True
        End If
        mouserange(0) = {-1, -1}
        mouserange(1) = {-1, -1}

        For i As Integer = 0 To numpic - 1
            ' Each chart starts focused on all curves, with fresh range, tag and curve arrays
            ' sized by its pen count.
            readplot(i) = -1
            ReDim axisrange(i)(1)
            ReDim caprange(i)(npen(i).Count - 1)
            ReDim picrange(i)(1)
            ReDim axistag(i)(1), logtag(i)(1), newrange(i)(1), plotsort(i)(npen(i).Count - 1)
            ReDim x(i)(1), dpix(i)(1)
            ReDim addline(i)(1)
            Dim cx As Integer = npen(i).Count - 1
            ReDim curve(i)(cx)
            For j As Integer = 0 To 1
                ReDim axisrange(i)(j)(1), picrange(i)(j)(1), newrange(i)(j)(1), x(i)(j)(cx)
                ReDim addline(i)(j)(1)
                For k As Integer = 0 To 1
                    ReDim axisrange(i)(j)(k)(1)
                Next k
                For m As Integer = 0 To cx
                    ReDim x(i)(j)(m)(xaxis.Count - 1)
                Next m
            Next j

            For l As Integer = 0 To g(i).Count - 1
                plotsort(i)(l) = l
                ReDim caprange(i)(l)(1)
                For k As Integer = 0 To 1
                    ReDim caprange(i)(l)(k)(1)
                Next k
                ' Every curve of a chart refers to the same xaxis array, not a copy.
                x(i)(0)(l) = xaxis
                For m As Integer = 0 To xaxis.Count - 1
                    ' m Mod nsamp wraps the one-cycle data: with 201 points, samples 0, 100 and
                    ' 200 all read g value 0, so the cycle repeats; for caltag 1 cyclic, the extra
                    ' last point repeats the first.
                    x(i)(1)(l)(m) = g(i)(l)(m Mod nsamp)
                Next m
            Next l
        Next i
        ' Gives chart 0 an addline entry labelled Tj(op) at the value data(63), which graphdraw
        ' receives.
        addline(0)(1) = {"Tj(op)", data(63)}

        ' Draws every chart once its arrays are complete.
        For i As Integer = 0 To numpic - 1
            graphredraw(i)
        Next i
    End Sub
    Private Sub graphredraw(npic As Integer)
        ' Passes every per-chart array of one chart, plus the shared pix size, to graphdraw.
        graphdraw(Me.manyplot(npic), npic, x(npic), plotname(npic), title(npic), npen(npic), frame(npic), curve(npic), overpic(npic), axisrange(npic), caprange(npic), picrange(npic), dpix(npic), addline(npic), axistag(npic), logtag(npic), newrange(npic), pix, Me.gmargin(npic))
    End Sub
    Private Sub pic_mouse_down(npic As Integer, e As MouseEventArgs)
        ' picturebox_down returns an action code in element 0 and, for codes 3 and 4, a curve
        ' index in element 1; any other code does nothing.
        Dim msret() As Integer = picturebox_down(e, axisrange(npic), caprange(npic), picrange(npic), axistag(npic), logtag(npic), newrange(npic))
        If msret(0) = 0 Then
            graphredraw(npic)
            pict(npic).Refresh()
        ElseIf msret(0) = 1 Then
            msdown = True
            ' Timer gives seconds since midnight; picturebox_up compares against this start time.
            mstime = DateAndTime.Timer
            mouserange(0)(0) = e.X
            mouserange(1)(0) = e.Y
        ElseIf msret(0) = 2 Then
            ' A curve of -1 marks a chart-level selection for the menu handlers.
            sel = {npic, -1}
            ContextMenuStrip2.Show(pict(npic), e.X, e.Y)
        ElseIf msret(0) = 3 Then
            plotsort(npic) = bringtotop(plotsort(npic), msret(1))
            pict(npic).Refresh()
        ElseIf msret(0) = 4 Then
            sel = {npic, msret(1)}
            ContextMenuStrip1.Show(pict(npic), e.X, e.Y)
        End If
    End Sub
    Private Sub pic_mouse_move(npic As Integer, e As MouseEventArgs)
        ' Repaints only when picturebox_move reports a change, not on every move.
        If picturebox_move(e, axisrange(npic), picrange(npic), caprange(npic), mouserange, msdown, dpix(npic), Me.reaxis, overpic(npic), pix, plottips(npic), ToolTip1, pict(npic), Me.selp) Then
            pict(npic).Refresh()
        End If
    End Sub
    Private Sub pic_mouse_up(npic As Integer, e As MouseEventArgs)
        ' Element 0 means the picture needs repainting, and element 1 means the chart is redrawn
        ' from its data first.
        Dim ms() As Boolean = picturebox_up(e, picrange(npic), newrange(npic), mouserange, msdown, dpix(npic), Me.reaxis, overpic(npic), x(npic), axistag(npic), mstime, readplot(npic), npen(npic), logtag(npic))
        If ms(0) Then
            If ms(1) Then
                graphredraw(npic)
            End If
            pict(npic).Refresh()
        End If
    End Sub
    Private Sub CopyDataToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyDataToClipboardToolStripMenuItem.Click
        ' The delimiter is a comma when Form1.decdot is set and a semicolon otherwise; it becomes
        ' a tab so the text pastes into spreadsheet columns.
        Dim delim As Char = IIf(Form1.decdot, ",", ";")
        Clipboard.SetDataObject(header.Replace(delim, vbTab))
    End Sub
    Private Sub BringToTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToTopToolStripMenuItem.Click
        ' Uses the chart and curve that pic_mouse_down stored in sel; only the draw order changes,
        ' so a refresh is enough.
        plotsort(sel(0)) = bringtotop(plotsort(sel(0)), sel(1))
        pict(sel(0)).Refresh()
    End Sub
    Private Sub ThisCurveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThisCurveToolStripMenuItem.Click
        ' Pairs the shared x array with the selected curve's y values.
        Dim hcurve As Double()() = {x(sel(0))(0)(sel(1)), x(sel(0))(1)(sel(1))}
        thisCurveclip(hcurve, plotname(sel(0))(sel(1)), unit(sel(0)))
    End Sub
    Private Sub EveryCurveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EveryCurveToolStripMenuItem1.Click
        EveryCurveclip(x(sel(0)), plotname(sel(0)), unit(sel(0)))
    End Sub
    Private Sub FocusOnThisCurveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FocusOnThisCurveToolStripMenuItem.Click
        ' Takes effect on the next mouse-up, through the readplot value passed to picturebox_up.
        readplot(sel(0)) = sel(1)
    End Sub
    Private Sub EveryCurveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EveryCurveToolStripMenuItem.Click
        readplot(sel(0)) = -1
    End Sub
    Private Sub ClearCoordinateDisplayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCoordinateDisplayToolStripMenuItem.Click
        If overpic(sel(0)) IsNot Nothing Then overpic(sel(0)).Dispose()
        ' A new blank overlay the size of the picture box drops the drawn coordinate marks; the
        ' old bitmap is disposed first to free its resources.
        overpic(sel(0)) = New Bitmap(pict(sel(0)).Width, pict(sel(0)).Height)
        pict(sel(0)).Refresh()
    End Sub
    Private Sub PlotFullRangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotFullRangeToolStripMenuItem.Click
        ' Clearing both axis tags before graphdraw returns the chart to full range, and the
        ' overlay is recreated at pix size.
        axistag(sel(0)) = {False, False}
        If overpic(sel(0)) IsNot Nothing Then overpic(sel(0)).Dispose()
        overpic(sel(0)) = New Bitmap(pix(0), pix(1))
        graphredraw(sel(0))
        pict(sel(0)).Refresh()
    End Sub
End Class
