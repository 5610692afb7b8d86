' Plotting helpers for a Windows Forms graph drawn in a picture box. graphdraw gets tick labels
' for each axis from rangecalc or rangecalclog. framedraw then paints the static frame and fills
' the hit boxes (axisrange, caprange, picrange, dpix) that the mouse handlers read later, and
' picpaint composites the frame, curve bitmaps and overlay. picturebox_down, picturebox_move and
' picturebox_up turn mouse input into range dialogs, legend tooltips, drag-to-zoom boxes and point
' readouts copied to the clipboard. coordcalc, posiratiocalc and ratioposicalc convert between
' pixels, data values and 0..1 fractions, working in log10 space when an axis's logtag is set. All
' state lives in ByRef arrays owned by the caller, so handler changes to newrange or axistag show
' only at the next graphdraw.
Partial Public Class Graph
    ''' <summary>
    ''' Maps pixel xp back to a data value by linear interpolation between picr(0) and picr(1). Axis
    ''' 0 grows left to right; any other axis is flipped so that picr(1), the bottom edge, gives
    ''' xr(0). Example: xr={0,10}, picr={50,150}: xp=100 gives 5 on axis 0 and xp=75 gives 7.5 on
    ''' axis 1.
    ''' </summary>
    Public Shared Function coordcalc(axis As Integer, xr As Double(), picr As Integer(), xp As Integer, logtag As Boolean) As Double
        If Not logtag Then
            If axis = 0 Then
                Return xr(0) + (xr(1) - xr(0)) * (xp - picr(0)) / (picr(1) - picr(0))
            Else
                Return xr(0) + (xr(1) - xr(0)) * (picr(1) - xp) / (picr(1) - picr(0))
            End If
        Else
            ' Log axes interpolate the exponent instead, so xr={1,100} with xp at the middle pixel
            ' gives 10^1=10, not 50. Both ends must be positive for Log10.
            Dim xa = Math.Log10(xr(0))
            Dim xb = Math.Log10(xr(1))

            If axis = 0 Then
                Return 10 ^ (xa + (xb - xa) * (xp - picr(0)) / (picr(1) - picr(0)))
            Else
                Return 10 ^ (xa + (xb - xa) * (picr(1) - xp) / (picr(1) - picr(0)))
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns the fraction of the way from xr(0) to xr(1), so values outside the range give
    ''' results below 0 or above 1. Example on a log axis: xr={1,1000}, x=10 gives 1/3.
    ''' </summary>
    Public Shared Function posiratiocalc(xr As Double(), x As Double, logtag As Boolean) As Double
        If Not logtag Then
            Return (x - xr(0)) / (xr(1) - xr(0))
        Else
            Dim xx = Math.Log10(x)
            Dim xa = Math.Log10(xr(0))
            Dim xb = Math.Log10(xr(1))
            Return (xx - xa) / (xb - xa)
        End If

    End Function
    ''' <summary>
    ''' Turns a fraction r back into a data value, undoing posiratiocalc; picturebox_up feeds it the
    ''' click position as a fraction of the plot area.
    ''' </summary>
    Public Shared Function ratioposicalc(xr As Double(), r As Double, logtag As Boolean) As Double
        If Not logtag Then
            Return xr(0) + (xr(1) - xr(0)) * r
        Else
            Dim xa = Math.Log10(xr(0))
            Dim xb = Math.Log10(xr(1))
            Return 10 ^ (xa + (xb - xa) * r)
        End If

    End Function

    ''' <summary>
    ''' Builds the 20 curve pens indexed by npen. Colours cycle through the five RGB values, and
    ''' each block of five gets a style: 0-4 solid, 5-9 dotted, 10-14 dashed, 15-19 solid at width
    ''' 6. Example: index 12 is a dashed green pen.
    ''' </summary>
    Public Shared Function penset() As Pen()
        Dim pens(19) As Pen
        Dim RGBs As Integer() = {RGB(255, 0, 0), RGB(0, 0, 255), _
                                 RGB(0, 255, 0), RGB(0, 255, 255), _
                                 RGB(255, 0, 255)}


        For x = 0 To 19
            ' RGB packs red in the low byte, which is the layout FromWin32 reads, so the colours
            ' come out as written.
            pens(x) = New Pen(ColorTranslator.FromWin32(RGBs(x Mod 5)), 2)
            If (4 < x) And (x < 10) Then
                pens(x).DashStyle = Drawing2D.DashStyle.Dot
            ElseIf (9 < x) And (x < 15) Then
                pens(x).DashStyle = Drawing2D.DashStyle.Dash
            ElseIf (14 < x) And (x < 20) Then
                pens(x).Width = 6
            End If
        Next
        Return pens
    End Function
    ''' <summary>
    ''' Works in place on x and returns it, so the caller's data changes. Zeros become
    ''' 1/100 of the smallest nonzero magnitude and negatives become their absolute value, so Log10
    ''' can be taken. Example: {0, -3, 0.5} becomes {0.005, 3, 0.5}. All zeros become 1e-9.
    ''' </summary>
    Public Shared Function zeroeliminate(x As Double()()) As Double()()
        ' sure stays True until the first nonzero element seeds min; the minimum search needs this
        ' because min starts at 0.
        Dim sure = True
        Dim min = 0.0
        For i = 0 To x.Count - 1
            For j = 0 To x(i).Count - 1
                If (x(i)(j) <> 0) Then
                    If sure Then
                        min = Math.Abs(x(i)(j))
                        sure = False
                    End If
                    If min > Math.Abs(x(i)(j)) Then min = Math.Abs(x(i)(j))
                End If
            Next
        Next
        If sure Then min = 0.0000001
        min /= 100
        For i = 0 To x.Count - 1
            For j = 0 To x(i).Count - 1
                If x(i)(j) = 0 Then
                    x(i)(j) = min
                Else
                    x(i)(j) = Math.Abs(x(i)(j))
                End If
            Next
        Next

        Return x

    End Function
    ''' <summary>
    ''' Chooses a linear axis range and tick step and returns three parallel rows: label text, the
    ''' same text (which framedraw reads as the tick position), and each label's pixel width in
    ''' 8-point Arial. With axistag True the range in newrange is kept and ticks are fitted inside
    ''' it; with False the range comes from the data and newrange is replaced by a range rounded out
    ''' to whole steps.
    ''' </summary>
    Public Shared Function rangecalc(x As Double()(), ByRef newrange As Double(), pix As Double, axistag As Boolean) As String()()
        ' The bitmap only supplies a Graphics object for MeasureString.
        Dim bit As New Bitmap(100, 100)
        Dim g As Graphics = Graphics.FromImage(bit)
        Dim font As New Font("Arial", 8)
        Dim min As Double = Calc.minimum(x)
        Dim max As Double = Calc.maximum(x)
        Dim i1, i2 As Int64
        Dim size As Double


        Dim smax, smin, slim As Double
        Dim interval As Double
        Dim intex As Int32

        If axistag Then
            smin = newrange(0)
            smax = newrange(1)
            ' A fixed range narrower than a billionth of its magnitude is widened about its centre
            ' to about that width, so the tick-step logarithm below has a span to work with.
            ' Example: 5..5 becomes about 5±2.5e-9.
            size = Math.Max(Math.Abs(smin), Math.Abs(smax))
            Dim tolerance = size / (10 ^ 9)
            If (smax - smin) < tolerance Then
                slim = smax
                smax = (smax + smin) / 2 + tolerance / 1.99
                smin = (slim + smin) / 2 - tolerance / 1.99
            End If
            newrange = New Double() {smin, smax}
        Else
            ' Auto ranges narrower than a tenth of the largest magnitude are widened about their
            ' centre to that tenth. Example: data 100..102 gives size 102 and range 95.9..106.1.
            size = Math.Max(Math.Abs(max), Math.Abs(min))
            Dim tolerance = size / 10
            If (max - min) < tolerance Then
                smax = (max + min) / 2 + tolerance / 2
                smin = (max + min) / 2 - tolerance / 2
            Else
                smax = max
                smin = min
            End If
            ' All-zero data has no magnitude to scale from, so a fixed -1..1 is used.
            If size = 0 Then
                smax = 1
                smin = -1
            End If
        End If


        ' The step aims at about five intervals: span/5 is split into the decade intex (Int
        ' floors, also for negatives) and a fractional log f in [0,1).
        intex = Int(Math.Log10((smax - smin) / 5))
        interval = Math.Log10((smax - smin) / 5) - intex

        ' The thresholds are the logs of the geometric midpoints sqrt2, sqrt10 and sqrt50, so the
        ' step is whichever of 1, 2, 5 or 10 times 10^intex lies nearest to span/5 on a log scale.
        ' Example: span 10.2 gives span/5=2.04 and f=0.31, so the step is 2.
        If interval <= Math.Log10(2) / 2 Then
            interval = 10 ^ intex
        ElseIf interval <= 1 / 2 Then
            interval = 2 * 10 ^ intex
        ElseIf interval <= Math.Log10(50) / 2 Then
            interval = 5 * 10 ^ intex
        Else
            interval = 10 ^ (intex + 1)
        End If



        ' A fixed range rounds the tick indices inward (i1 floors smax, i2 ceils smin) so every
        ' tick lies inside it. An auto range rounds outward and newrange grows to the outer ticks.
        ' Example: 95.9..106.1 with step 2 gives i2=47, i1=54 and range 94..108 with eight ticks.
        If axistag Then
            i1 = Int(smax / interval)
            ' -Int(-v) is a ceiling; the same idiom rounds text widths up to whole pixels
            ' throughout this class.
            i2 = -Int(-smin / interval)

        Else
            i1 = -Int(-smax / interval)
            i2 = Int(smin / interval)
            newrange = New Double() {i2 * interval, i1 * interval}

        End If
        ' Each row holds i1-i2+1 entries, one per tick from i2*interval upward.
        Dim intplist(2)() As String
        For nn = 0 To 2
            intplist(nn) = New String(i1 - i2) {}
        Next
        Dim digit As Int64
        ' digit is the number of decades between the largest label magnitude and the step, passed
        ' to numdisp for every label. Example: labels up to 108 with step 2 give 2-0=2. The 1.1
        ' factor keeps Int from falling a decade when the log of an exact power-of-ten step comes
        ' out a hair below the integer.
        digit = Math.Max(Math.Abs(i1), Math.Abs(i2))
        digit = Int(Math.Log10(digit * interval)) - Int(Math.Log10(interval * 1.1))
        For nn = 0 To i1 - i2
            intplist(0)(nn) = vbfunction.numdisp((i2 + nn) * interval, digit)
            ' Row 1 repeats the text because framedraw converts it back to a number for the tick
            ' position; on log axes that row holds log10 values instead.
            intplist(1)(nn) = intplist(0)(nn)
            intplist(2)(nn) = -Int(-g.MeasureString(intplist(0)(nn), font, 1000).Width)
        Next
        g.Dispose() : bit.Dispose() : font.Dispose()
        Return intplist
    End Function
    ''' <summary>
    ''' Log-axis counterpart of rangecalc, returning the same three rows. Here row 1 holds log10 of
    ''' each tick, and row 2 flags each tick: a positive width means a labelled tick, "0" a grid
    ''' line with no label, and "-1" neither. Ticks fall on every 1..9 multiple of each decade
    ''' inside the range.
    ''' </summary>
    Public Shared Function rangecalclog(x As Double()(), ByRef newrange As Double(), axistag As Boolean, pix As Integer) As String()()
        Dim bit As New Bitmap(100, 100)
        Dim g As Graphics = Graphics.FromImage(bit)
        Dim font As New Font("Arial", 8)
        Dim min As Double = Calc.minimum(x)
        Dim max As Double = Calc.maximum(x)
        Dim rangeend As Double
        Dim smax, smin, slimit As Double
        Dim limit As Double
        Dim toplimit(), bottomlimit() As Integer

        If axistag Then
            smin = newrange(0)
            smax = newrange(1)
            ' A fixed range whose top/bottom ratio is under 1+2e-9 is rebuilt about its geometric
            ' mean with a ratio of (1+1e-9)^2.
            If smax / smin < 1.000000002 Then
                slimit = Math.Sqrt(smax * smin)
                smax = slimit * (1 + 10.0 ^ (-9))
                smin = slimit / (1 + 10.0 ^ (-9))
                newrange = New Double() {smin, smax}
            End If

        Else
            smin = min
            smax = max
            ' Auto ranges whose ratio is under 1.002 are widened by a factor of 1.001 each way, so
            ' the decade arithmetic below has a span to work with. Example: 10..10.01 becomes
            ' about 9.99..10.02.
            If smax / smin < 1.002 Then
                smin /= 1.001
                smax *= 1.001
            End If

        End If


        toplimit = New Integer(1) {}
        bottomlimit = New Integer(1) {}
        ' toplimit and bottomlimit hold {leading digit, decade} of the top and bottom limits. Fixed
        ' ranges round the digit inward and auto ranges round it outward. Example: auto 0.03..450
        ' gives bottomlimit {3,-2}, toplimit {5,2} and range 0.03..500.
        toplimit(1) = Int(Math.Log10(smax))
        bottomlimit(1) = Int(Math.Log10(smin))


        If axistag Then
            toplimit(0) = Int(smax * 10 ^ (0 - toplimit(1)))
            bottomlimit(0) = -Int(-smin * 10 ^ (0 - bottomlimit(1)))

        Else
            toplimit(0) = -Int(-smax * 10 ^ (0 - toplimit(1)))
            bottomlimit(0) = Int(smin * 10 ^ (0 - bottomlimit(1)))
        End If
        ' Ceiling can lift the leading digit to 10; for example 950 gives 9.5, which rounds up to
        ' 10. It is renormalised to 1 of the next decade, giving 1000.
        If toplimit(0) = 10 Then
            toplimit(0) = 1
            toplimit(1) += 1
        End If
        ' A mantissa that Log10 rounding leaves just under 1 floors to 0; it becomes 9 of the
        ' decade below so the digit stays within 1..9.
        If bottomlimit(0) = 0 Then
            bottomlimit(0) = 9
            bottomlimit(1) -= 1
        End If
        ' Only auto ranges are snapped to the rounded limits; fixed ranges keep newrange and just
        ' get the ticks inside it.
        If Not axistag Then
            newrange = New Double() {bottomlimit(0) * 10 ^ (bottomlimit(1)), toplimit(0) * 10 ^ (toplimit(1))}
        End If

        Dim intplist(2) As List(Of String)
        For nn = 0 To 2
            intplist(nn) = New List(Of String)
        Next
        Dim labelcount, intsetnum As Integer
        Dim imul, imax As Integer
        labelcount = 0

        ' Walks each decade from the bottom limit to the top. The first decade starts at the
        ' bottom digit, the last stops at the top digit, and the decades between run 1..9.
        For i = bottomlimit(1) To toplimit(1) 'digit up Loop
            imul = 1
            If i = bottomlimit(1) Then imul = bottomlimit(0)
            imax = 9
            If i = toplimit(1) Then imax = toplimit(0)

            For j = imul To imax
                intplist(0).Add(vbfunction.numdisp(j * 10 ^ (i), 0))
                intplist(1).Add(Math.Log10(j * 10 ^ (i)))
                ' intsetnum thins the labelled powers of ten to about five: a span under 5 decades
                ' labels every power, and a span of 10 labels every second one. Example: 0.03..500
                ' spans 4 decades, so 0.1, 1, 10 and 100 are labelled.
                intsetnum = Int((toplimit(1) - bottomlimit(1)) / 5)
                If intsetnum = 0 Then intsetnum = 1

                If j = 1 Then
                    ' VB Mod keeps the sign of i, but a zero remainder still marks multiples for
                    ' negative decades.
                    If i Mod intsetnum = 0 Then
                        intplist(2).Add(-Int(-g.MeasureString((intplist(0)(intplist(0).Count - 1)), font, 1000).Width))
                        labelcount += 1
                        ' limit keeps the value of the first labelled power for the single-label
                        ' case below.
                        If labelcount = 1 Then limit = intplist(0)(intplist(0).Count - 1)

                    Else
                        ' Unlabelled ticks keep their grid lines only while the range spans fewer
                        ' than 12 decades, so wide ranges do not fill with lines.
                        If toplimit(1) - bottomlimit(1) < 12 Then
                            intplist(2).Add("0")
                        Else
                            intplist(2).Add("-1")
                        End If
                    End If

                Else
                    If toplimit(1) - bottomlimit(1) < 12 Then
                        intplist(2).Add("0")
                    Else
                        intplist(2).Add("-1")
                    End If
                End If
            Next

        Next

        ' With no labelled power of ten the axis would show no numbers, so two labels are forced.
        ' Several ticks: both end ticks get labels. One tick: it gets a label plus a label at the
        ' far range end. No ticks: both range ends get labels.
        If labelcount < 1 Then
            If intplist(0).Count > 1 Then
                intplist(2)(0) = -Int(-g.MeasureString(intplist(0)(0), font, 1000).Width)
                intplist(2)(intplist(2).Count - 1) = -Int(-g.MeasureString(intplist(0)(intplist(0).Count - 1), font, 1000).Width)

            ElseIf intplist(0).Count = 1 Then
                intplist(2)(0) = -Int(-g.MeasureString(intplist(0)(0), font, 1000).Width)
                ' The added end lies on the other side of the range's geometric midpoint from the
                ' tick; digit() sets enough decimals to tell the two apart.
                If intplist(0)(0) < Math.Sqrt(newrange(1) * newrange(0)) Then
                    rangeend = newrange(1)
                Else
                    rangeend = newrange(0)
                End If
                intplist(0).Add(vbfunction.numdisp(rangeend, digit(rangeend, intplist(0)(intplist(0).Count - 1))))
                intplist(1).Add(Math.Log10(rangeend))
                intplist(2).Add(-Int(-g.MeasureString(intplist(0)(intplist(0).Count - 1), font, 1000).Width))
            Else
                For j = 0 To 1
                    intplist(0).Add(vbfunction.numdisp(newrange(j), digit(newrange(j), newrange(1 - j))))
                    intplist(1).Add(Math.Log10(newrange(j)))
                    intplist(2).Add(-Int(-g.MeasureString(intplist(0)(intplist(0).Count - 1), font, 1000).Width))
                Next
            End If



        Else
            ' With exactly one labelled power, a second label goes on whichever end tick lies
            ' farther from it on a log scale, found by comparing limit with the geometric mean of
            ' the first and last ticks. Example: ticks 0.5..8 with only 1 labelled: sqrt(4)=2 > 1,
            ' so 8 is labelled too.
            If labelcount < 2 Then
                If intplist(0).Count > 1 Then
                    If limit < Math.Sqrt(intplist(0)(intplist(0).Count - 1) * intplist(0)(0)) Then
                        intplist(2)(intplist(2).Count - 1) = -Int(-g.MeasureString(intplist(0)(intplist(0).Count - 1), font, 1000).Width)
                    Else
                        intplist(2)(0) = -Int(-g.MeasureString(intplist(0)(0), font, 1000).Width)
                    End If
                Else
                    If intplist(0)(0) < Math.Sqrt(newrange(1) * newrange(0)) Then
                        rangeend = newrange(1)
                    Else
                        rangeend = newrange(0)
                    End If
                    intplist(0).Add(vbfunction.numdisp(rangeend, digit(rangeend, intplist(0)(intplist(0).Count - 1))))
                    intplist(1).Add(Math.Log10(rangeend))
                    intplist(2).Add(-Int(-g.MeasureString(intplist(0)(intplist(0).Count - 1), font, 1000).Width))
                End If
            End If
        End If

        g.Dispose() : bit.Dispose() : font.Dispose()
        Return {intplist(0).ToArray(), intplist(1).ToArray(), intplist(2).ToArray()}
    End Function
    ''' <summary>
    ''' Returns the decimal places needed to show value distinctly from value1: the decade of value
    ''' minus the decade of their difference, never below 0. Example: 3.2 against 3.5 gives
    ''' 0-(-1)=1.
    ''' </summary>
    Public Shared Function digit(value As Double, value1 As Double) As Integer
        digit = Int(Math.Log10(value)) - Int(Math.Log10(Math.Abs(value - value1)))
        If digit < 0 Then digit = 0
        Return digit
    End Function
    ''' <summary>
    ''' Paints the static frame into a new bitmap and fills the hit boxes that the mouse handlers
    ''' use. caprange, axisrange and picrange are written element by element, so the caller must
    ''' pass them already sized, with one 2x2 caprange entry per curve; dpix and frame are replaced.
    ''' aa holds the rangecalc or rangecalclog rows for each axis.
    ''' </summary>
    Public Shared Sub framedraw(pix As Integer(), newrange As Double()(), aa As String()()(), title As String(), plotname As String(), npen As Integer(), logtag As Boolean(), addline As String()(), ByRef caprange As Integer()()(), ByRef axisrange As Integer()()(), ByRef picrange As Integer()(), ByRef dpix As Integer(), ByRef frame As Bitmap, gmargin As Integer)

        Dim picx As Integer = pix(0)
        Dim picy As Integer = pix(1)
        Dim ncurve As Integer = plotname.Count
        frame = New Bitmap(picx, picy)
        Dim g As Graphics = Graphics.FromImage(frame)
        g.FillRectangle(Brushes.White, 0, 0, picx, picy)
        Dim font2 As Font
        font2 = New Font("Arial", 9)
        Dim tyy As Int16
        ' tyy is the height of one legend row. The frame starts one row down, and capy doubles as
        ' the right margin.
        tyy = -Int(-g.MeasureString(title(0), font2, 1000).Height)
        Dim frametop As Int16 = tyy
        Dim capy As Int16 = tyy + 2 + gmargin
        Dim font As New Font("Arial", 10)
        Dim axitopy, axitopxwidth, axitopywidth As Int16
        axitopy = -Int(-g.MeasureString(title(0), font, 1000).Height)
        axitopxwidth = -Int(-g.MeasureString(title(0), font, 1000).Width)
        axitopywidth = -Int(-g.MeasureString(title(1), font, 1000).Width)
        Dim font3 = New Font("Arial", 8)
        Dim axinumheight As Int16
        axinumheight = -Int(-g.MeasureString(title(0), font3, 1000).Height)
        ' ykeepy reserves the bottom strip for the tick labels, the x title, 3 pixels and the
        ' margin.
        Dim ykeepy As Int16 = axinumheight + axitopy + 3 + gmargin
        Dim yaxiwidth As Integer = 0
        Dim ytyy, ykeepx As Integer

        For j = 0 To aa(1)(0).Count - 1
            If yaxiwidth < CInt(aa(1)(2)(j)) Then
                yaxiwidth = aa(1)(2)(j)
            End If
        Next
        ' The left strip is one title-text height wide for the rotated y title, plus the widest y
        ' tick label and the margin.
        Dim frameleft As Int16 = axitopy + yaxiwidth + gmargin
        ykeepx = frameleft
        ytyy = tyy / 2
        Dim penp() As Pen = penset()
        ' Legend entries flow left to right in rows. An entry that would pass the right margin
        ' starts a new row, which pushes the frame top down by one row height.
        For n = 0 To (ncurve - 1)
            Dim canwidth As Integer = -Int(-g.MeasureString(plotname(n), font2, 1000).Width) + 13
            If ykeepx + canwidth > picx - capy Then
                ykeepx = frameleft
                ytyy += tyy
                frametop += tyy
            End If

            ' Pens 15-19 are the width-6 ones and get a shorter sample line, 6 pixels instead of
            ' 10.
            If (14 < npen(n) Mod 20) And (npen(n) Mod 20 < 20) Then
                g.DrawLine(penp(npen(n)), ykeepx + 2, ytyy, ykeepx + 8, ytyy)
            Else
                g.DrawLine(penp(npen(n)), ykeepx, ytyy, ykeepx + 10, ytyy)
            End If

            g.DrawString(plotname(n), font2, Brushes.Black, ykeepx + 12, frametop - tyy)
            ' The entry's box (sample line plus name) becomes its click and tooltip target in
            ' picturebox_down and picturebox_move.
            caprange(n)(0)(0) = ykeepx
            caprange(n)(0)(1) = ykeepx + canwidth
            caprange(n)(1)(0) = frametop - tyy
            caprange(n)(1)(1) = frametop

            ' Once the legend has pushed the frame top past this limit, no more entries are
            ' placed, which leaves room for the plot; later entries keep whatever caprange values
            ' they had.
            If frametop > picy - axitopy - tyy - 30 Then Exit For
            ykeepx += canwidth
        Next
        frametop += gmargin


        ' axisrange(0) is the x tick-label strip under the frame and axisrange(1) the y strip to
        ' its left; picrange is the plot area. Each is stored as {x from, to},{y from, to}.
        axisrange(0)(0)(0) = frameleft
        axisrange(0)(0)(1) = picx - capy
        axisrange(0)(1)(0) = picy - ykeepy
        axisrange(0)(1)(1) = picy - ykeepy + axinumheight

        axisrange(1)(0)(0) = frameleft - yaxiwidth
        axisrange(1)(0)(1) = frameleft
        axisrange(1)(1)(0) = frametop
        axisrange(1)(1)(1) = picy - ykeepy

        picrange(0)(0) = frameleft
        picrange(0)(1) = picx - capy
        picrange(1)(0) = frametop
        picrange(1)(1) = picy - ykeepy
        Dim r1, r2 As Int32
        dpix = {picrange(0)(1) - picrange(0)(0), picrange(1)(1) - picrange(1)(0)}
        r1 = dpix(0)
        r2 = dpix(1)
        Dim axis As Pen
        axis = New Pen(Color.Black, 1)

        g.DrawLine(axis, frameleft, frametop, frameleft + r1, frametop)
        g.DrawLine(axis, frameleft + r1, frametop, frameleft + r1, frametop + r2)
        g.DrawLine(axis, frameleft + r1, frametop + r2, frameleft, frametop + r2)
        g.DrawLine(axis, frameleft, frametop + r2, frameleft, frametop)
        g.ResetTransform()
        ' The y title is rotated 270 degrees so it reads upward, with its origin shifted down by
        ' half its length to centre it on the frame.
        g.TranslateTransform(0, CInt(frametop + r2 / 2 + axitopywidth / 2))
        g.RotateTransform(270)
        g.DrawString(title(1), font, Brushes.Black, 0, 0)
        g.ResetTransform()

        g.DrawString(title(0), font, Brushes.Black, CInt(frameleft + r1 / 2 - axitopxwidth / 2), picy - ykeepy + axinumheight + gmargin)
        Dim scaley1, scaley2 As Double

        ' Log axes position ticks by log10, matching row 1 of rangecalclog.
        If logtag(1) Then
            scaley1 = Math.Log10(newrange(1)(0))
            scaley2 = Math.Log10(newrange(1)(1))


        Else
            scaley1 = newrange(1)(0)
            scaley2 = newrange(1)(1)

        End If
        Dim gpen = New Pen(Color.Gray, 1)
        gpen.DashStyle = Drawing2D.DashStyle.Dash
        For j = 0 To aa(1)(0).Count - 1
            ' Pixel y grows downward, so the distance from the top value is scaled into the frame
            ' height. Example: range 94..108, height 280 and tick 100 give frametop+160.
            ykeepx = frametop + CInt((scaley2 - aa(1)(1)(j)) / (scaley2 - scaley1) * r2)
            ' Grid lines on the frame edges are skipped because the border already draws them, and
            ' "-1" ticks get no line.
            If ykeepx <> frametop And ykeepx <> frametop + r2 And aa(1)(2)(j) <> "-1" Then
                g.DrawLine(gpen, frameleft, ykeepx, frameleft + r1, ykeepx)
            End If
            If aa(1)(2)(j) > 0 Then
                ' Labels are centred in the y label column and vertically on their tick.
                g.DrawString(aa(1)(0)(j), font3, Brushes.Black, axitopy + CInt((yaxiwidth - CInt(aa(1)(2)(j))) / 2), ykeepx - CInt(axinumheight / 2))
            End If
        Next

        Dim scalex1, scalex2 As Double
        If logtag(0) Then
            scalex1 = Math.Log10(newrange(0)(0))
            scalex2 = Math.Log10(newrange(0)(1))

        Else
            scalex1 = newrange(0)(0)
            scalex2 = newrange(0)(1)

        End If

        For j = 0 To aa(0)(0).Count - 1
            ykeepx = frameleft + CInt((aa(0)(1)(j) - scalex1) / (scalex2 - scalex1) * r1)
            If ykeepx <> frameleft And (ykeepx <> frameleft + r1) And aa(0)(2)(j) <> "-1" Then
                g.DrawLine(gpen, ykeepx, frametop, ykeepx, frametop + r2)
            End If
            If aa(0)(2)(j) > 0 Then
                g.DrawString(aa(0)(0)(j), font3, Brushes.Black, ykeepx - CInt(aa(0)(2)(j) / 2), picy - axitopy - axinumheight)
            End If
        Next

        Dim range(1)() As Double
        range(0) = {scalex1, scalex2}
        range(1) = {scaley1, scaley2}
        Dim pred = New Pen(Color.Red, 1)

        For j = 0 To 1

            ' addline(j) is {label, value} for a red reference line on axis j: 0 is a vertical
            ' line at an x value, 1 a horizontal line at a y value. It is drawn only when it has a
            ' label and its value lies inside the axis range.
            If addline(j)(0) <> "" Then
                Dim linevalue As Double = CDbl(addline(j)(1))
                If newrange(j)(0) <= linevalue And linevalue <= newrange(j)(1) Then
                    If logtag(j) Then linevalue = Math.Log10(linevalue)
                    If j = 0 Then
                        ykeepx = CInt((linevalue - scalex1) * (r1) / (scalex2 - scalex1)) + frameleft
                        g.DrawLine(pred, ykeepx, frametop, ykeepx, frametop + r2)
                        Dim gw As Integer = -Int(-g.MeasureString(addline(j)(0), font2, 1000).Width)
                        ' In the right half of the frame the label is drawn to the left of the
                        ' line, otherwise to its right, so it stays inside the frame.
                        If ykeepx - frameleft > r1 / 2 Then
                            g.DrawString(addline(j)(0), font2, Brushes.Red, ykeepx - gw, frametop)
                        Else
                            g.DrawString(addline(j)(0), font2, Brushes.Red, ykeepx, frametop)
                        End If
                    Else
                        ytyy = CInt((scaley2 - linevalue) * (r2) / (scaley2 - scaley1)) + frametop
                        g.DrawLine(pred, frameleft, ytyy, frameleft + r1, ytyy)
                        Dim gh As Integer = -Int(-g.MeasureString(addline(j)(1), font2, 1000).Height)
                        ' The y label hangs below the line while its pixel y is under half the
                        ' frame height, and sits above it otherwise.
                        If ytyy < r2 / 2 Then
                            g.DrawString(addline(j)(0), font2, Brushes.Red, frameleft, ytyy)
                        Else
                            g.DrawString(addline(j)(0), font2, Brushes.Red, frameleft, ytyy - gh)
                        End If
                    End If

                End If

            End If
        Next
        g.Dispose() : font.Dispose() : font2.Dispose() : font3.Dispose()
        For Each p In penp : p.Dispose() : Next
        axis.Dispose() : gpen.Dispose() : pred.Dispose()
    End Sub

    ''' <summary>
    ''' Intersects a segment with a rectangle's edges: xx(0) holds the two x ends, xx(1) the two y
    ''' ends, and range(i) the limits on axis i. For each edge it solves p1+t*(p0-p1) for t at that
    ''' edge's coordinate and keeps points with t in 0..1 whose other coordinate lies inside the
    ''' range. Example: (2,0.5) to (-1,0.5) against a 0..1 square gives (0,0.5) and (1,0.5). A
    ''' segment parallel to an axis skips that axis's edges, and a corner hit can appear twice.
    ''' </summary>
    Public Shared Function borderpoint(xx As Double()(), range As Double()()) As List(Of Double())
        Dim realpoint As New List(Of Double())
        For i = 0 To 1
            For j = 0 To 1
                If xx(i)(1) <> xx(i)(0) Then
                    Dim t As Double = (range(i)(j) - xx(i)(1)) / (xx(i)(0) - xx(i)(1))
                    If 0 <= t And t <= 1 Then
                        Dim xxx(1) As Double
                        Dim o As Integer = 1 - i
                        xxx(i) = range(i)(j)
                        xxx(o) = xx(o)(1) + t * (xx(o)(0) - xx(o)(1))
                        If range(o)(0) <= xxx(o) And xxx(o) <= range(o)(1) Then
                            realpoint.Add({xxx(0), xxx(1)})
                        End If
                    End If
                End If
            Next
        Next
        Return realpoint
    End Function
    ''' <summary>
    ''' Rebuilds all images for one redraw. In the single-plot path each axis gets its ticks first,
    ''' since those calls settle newrange. framedraw then sets the layout and the dpix that
    ''' curveplot needs, and each curve gets its own bitmap; curve must have room for every curve in
    ''' x(0).
    ''' </summary>
    Public Shared Sub graphdraw(manyplot As Boolean, npic As Integer, x As Double()()(), plotname As String(), title As String(), npen As Integer(), ByRef frame As Bitmap, ByRef curve As Bitmap(), ByRef overpic As Bitmap, ByRef axisrange As Integer()()(), ByRef caprange As Integer()()(), ByRef picrange As Integer()(), ByRef dpix As Integer(), addline As String()(), axistag As Boolean(), logtag As Boolean(), ByRef newrange As Double()(), pix As Integer(), gmargin As Integer)
        If manyplot = True Then
            frame = makegraph2(pix, title, plotname, npen, x, gmargin)
        Else
            Dim intp(1)()() As String

            For i = 0 To 1
                If logtag(i) Then
                    ' zeroeliminate works in place, so after this call the caller's x data for a
                    ' log axis has its zeros replaced and its signs dropped.
                    x(i) = zeroeliminate(x(i))
                    intp(i) = rangecalclog(x(i), newrange(i), axistag(i), pix(i))
                Else
                    intp(i) = rangecalc(x(i), newrange(i), pix(i), axistag(i))
                End If

            Next

            ' The overlay is reset to an empty bitmap so an old zoom box or readout does not
            ' survive the redraw.
            If overpic IsNot Nothing Then overpic.Dispose()
            overpic = New Bitmap(pix(0), pix(1))
            framedraw(pix, newrange, intp, title, plotname, npen, logtag, addline, caprange, axisrange, picrange, dpix, frame, gmargin)


            For i = 0 To x(0).Count - 1
                Dim xx(1)() As Double
                xx(0) = x(0)(i)
                xx(1) = x(1)(i)
                curve(i) = curveplot(xx, newrange, dpix, npen, logtag, i, gmargin)
            Next

        End If
        Return
    End Sub
    ''' <summary>
    ''' Classifies a mouse press and returns {code, index}. Codes: -1 nothing hit or middle button,
    ''' 0 an axis range changed, 1 left button and 2 other button in the plot, 3 left button and 4
    ''' other button on legend entry index. The x label strip is tested first, then the y strip, the
    ''' plot area and the legend.
    ''' </summary>
    Public Shared Function picturebox_down(e As MouseEventArgs, axisrange As Integer()()(), caprange As Integer()()(), picrange As Integer()(), ByRef axistag As Boolean(), ByRef logtag As Boolean(), ByRef newrange As Double()()) As Object
        Dim ans As Integer() = {-1, -1}


        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Return ans
        Else

            If axisrange(0)(0)(0) <= e.X And e.X <= axisrange(0)(0)(1) And axisrange(0)(1)(0) <= e.Y And e.Y <= axisrange(0)(1)(1) Then


                If e.Button = MouseButtons.Left Then
                    ' The integers 0 and 1 pass as axischange's full flag: a left click opens the
                    ' range dialog, and another button switches the axis back to automatic range.
                    If axischange(0, axistag(0), logtag(0), newrange(0), 0) Then ans(0) = 0
                Else
                    If axischange(1, axistag(0), logtag(0), newrange(0), 0) Then ans(0) = 0

                End If

            ElseIf (axisrange(1)(0)(0) <= e.X And e.X <= axisrange(1)(0)(1)) And (axisrange(1)(1)(0) <= e.Y And e.Y <= axisrange(1)(1)(1)) Then
                If e.Button = MouseButtons.Left Then
                    If axischange(0, axistag(1), logtag(1), newrange(1), 1) Then ans(0) = 0
                Else
                    If axischange(1, axistag(1), logtag(1), newrange(1), 1) Then ans(0) = 0
                End If
            ElseIf (picrange(0)(0) <= e.X And e.X <= picrange(0)(1)) And (picrange(1)(0) <= e.Y And e.Y <= picrange(1)(1)) Then
                If e.Button = MouseButtons.Left Then
                    ans(0) = 1
                Else
                    ans(0) = 2
                End If

            Else
                For i = 0 To caprange.Count - 1
                    If (caprange(i)(0)(0) <= e.X And e.X <= caprange(i)(0)(1)) And (caprange(i)(1)(0) <= e.Y And e.Y <= caprange(i)(1)(1)) Then
                        If e.Button = MouseButtons.Left Then
                            ans(0) = 3
                            ans(1) = i
                        Else
                            ans(0) = 4
                            ans(1) = i
                        End If
                        Exit For
                    End If

                Next
            End If
            Return ans
        End If

    End Function
    ''' <summary>
    ''' full True makes the axis auto-ranged and always reports a change. Otherwise Form3's getrange
    ''' edits the ByRef values and its result is returned.
    ''' </summary>
    Public Shared Function axischange(full As Boolean, ByRef axistag As Boolean, ByRef logtag As Boolean, ByRef newrange As Double(), axis As Integer) As Boolean
        If full Then
            axistag = False
            Return True
        Else
            Dim range As New Form3
            Dim ans As Boolean
            ans = range.getrange(newrange, axistag, logtag, axis)
            range.Dispose()
            Return ans
        End If
    End Function
    ''' <summary>
    ''' Handles mouse movement. It sets the cursor by region, shows a legend entry's tooltip once
    ''' while the mouse hovers on it, and while a button is held draws the drag box into overpic.
    ''' selp is the legend entry whose tooltip is showing, or -1 for none. Returns True only when
    ''' the overlay was redrawn.
    ''' </summary>
    Public Shared Function picturebox_move(e As MouseEventArgs, axisrange As Integer()()(), picrange As Integer()(), caprange As Integer()()(), mouserange As Integer()(), msdown As Boolean, dpix As Integer(), ByRef reaxis As Boolean, ByRef overpic As Bitmap, pix As Integer(), plottips As String(), tooltip1 As System.Windows.Forms.ToolTip, pict As PictureBox, ByRef selp As Integer) As Boolean
        Dim tx, ty As Double
        tx = 0
        ty = 0
        If (axisrange(0)(0)(0) <= e.X And e.X <= axisrange(0)(0)(1)) And (axisrange(0)(1)(0) <= e.Y And e.Y <= axisrange(0)(1)(1)) Then
            Cursor.Current = System.Windows.Forms.Cursors.Hand
        ElseIf (axisrange(1)(0)(0) <= e.X And e.X <= axisrange(1)(0)(1)) And (axisrange(1)(1)(0) <= e.Y And e.Y <= axisrange(1)(1)(1)) Then
            Cursor.Current = System.Windows.Forms.Cursors.Hand
            ' Leaving a legend entry waits 300 ms before clearing its tooltip, and the calling
            ' thread is blocked meanwhile.
            If selp <> -1 Then
                Threading.Thread.Sleep(300)
                tooltip1.SetToolTip(pict, "")
                selp = -1
            End If

        ElseIf (picrange(0)(0) <= e.X And e.X <= picrange(0)(1)) And (picrange(1)(0) <= e.Y And e.Y <= picrange(1)(1)) Then
            Cursor.Current = System.Windows.Forms.Cursors.Cross
            If selp <> -1 Then
                Threading.Thread.Sleep(300)
                tooltip1.SetToolTip(pict, "")
                selp = -1
            End If

        Else
            For h = 0 To caprange.Count - 1
                If (caprange(h)(0)(0) <= e.X And e.X <= caprange(h)(0)(1)) And (caprange(h)(1)(0) <= e.Y And e.Y <= caprange(h)(1)(1)) Then
                    ' The tooltip is reset only on a new entry, so moving within one entry does
                    ' not restart it.
                    If h <> selp Then
                        tooltip1.SetToolTip(pict, "")
                        tooltip1.SetToolTip(pict, plottips(h))
                        selp = h
                    End If


                    Cursor.Current = System.Windows.Forms.Cursors.Hand
                    Exit For
                Else
                    ' The mouse is known to be outside the legend only after the last entry has
                    ' been checked without a hit.
                    If h = caprange.Count - 1 Then
                        If selp <> -1 Then
                            Threading.Thread.Sleep(300)
                            tooltip1.SetToolTip(pict, "")

                            selp = -1
                        End If
                    End If

                End If


            Next

        End If
        If msdown Then
            Cursor.Current = System.Windows.Forms.Cursors.Cross

            ' The drag end is clamped to the plot area; mouserange(·)(0) holds the press point set
            ' by the caller.
            If e.X < picrange(0)(0) Then
                mouserange(0)(1) = picrange(0)(0)
            ElseIf e.X <= picrange(0)(1) Then
                mouserange(0)(1) = e.X
            Else
                mouserange(0)(1) = picrange(0)(1)
            End If

            If e.Y < picrange(1)(0) Then
                mouserange(1)(1) = picrange(1)(0)
            ElseIf e.Y <= picrange(1)(1) Then
                mouserange(1)(1) = e.Y
            Else
                mouserange(1)(1) = picrange(1)(1)
            End If

            Dim mx, my As Integer
            mx = Math.Min(mouserange(0)(0), mouserange(0)(1))
            my = Math.Min(mouserange(1)(0), mouserange(1)(1))
            Dim width, high As Integer
            width = Math.Abs(mouserange(0)(0) - mouserange(0)(1))
            high = Math.Abs(mouserange(1)(0) - mouserange(1)(1))
            ' The box counts as a zoom only when both sides exceed a twentieth of the plot; for
            ' example, a 400x300 plot needs more than 20 by 15 pixels. reaxis then tells
            ' picturebox_up to zoom.
            If width > dpix(0) / 20 And high > dpix(1) / 20 Then
                If overpic IsNot Nothing Then overpic.Dispose()
                overpic = New Bitmap(pix(0), pix(1))
                Dim gx = Graphics.FromImage(overpic)
                gx.DrawRectangle(Pens.Black, mx, my, width, high)
                gx.Dispose()
                reaxis = True
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Ends a press. After a large enough drag (reaxis) the box becomes the new fixed range on both
    ''' axes; after a click the point is read out on the overlay and copied to the clipboard.
    ''' Returns {redraw, range changed}; right and middle releases do nothing.
    ''' </summary>
    Public Shared Function picturebox_up(e As MouseEventArgs, picrange As Integer()(), ByRef newrange As Double()(), ByRef mouserange As Integer()(), ByRef msdown As Boolean, dpix As Integer(), ByRef reaxis As Boolean, ByRef overpic As Bitmap, xx As Double()()(), ByRef axistag As Boolean(), mstime As Double, readplot As Integer, npen As Integer(), logtag As Boolean()) As Boolean()
        Dim result(1) As Boolean
        If e.Button = Windows.Forms.MouseButtons.Middle Or e.Button = Windows.Forms.MouseButtons.Right Then
            Return result
        Else

            If msdown Then

                If reaxis Then
                    ' saverange keeps the old arrays because newrange gets a new outer array, and
                    ' the pixel box must be converted with the old range.
                    Dim saverange = newrange
                    newrange = New Double(1)() {}
                    Dim saveint = mouserange(0)(0)
                    mouserange(0)(0) = Math.Min(mouserange(0)(0), mouserange(0)(1))
                    mouserange(0)(1) = Math.Max(saveint, mouserange(0)(1))
                    saveint = mouserange(1)(0)
                    ' The y pixels are ordered largest first, so index 0 is the box bottom, which
                    ' coordcalc maps to the lower value.
                    mouserange(1)(0) = Math.Max(mouserange(1)(0), mouserange(1)(1))
                    mouserange(1)(1) = Math.Min(saveint, mouserange(1)(1))
                    For i = 0 To 1
                        ReDim newrange(i)(1)
                        For j = 0 To 1
                            newrange(i)(j) = coordcalc(i, saverange(i), picrange(i), mouserange(i)(j), logtag(i))
                        Next
                    Next
                    axistag = {True, True}
                    result = {True, True}

                Else
                    Dim xi(1) As Double
                    ' The click as a 0..1 fraction of the plot, with y measured up from the
                    ' bottom.
                    xi(0) = (e.X - picrange(0)(0)) / (picrange(0)(1) - picrange(0)(0))
                    xi(1) = (picrange(1)(1) - e.Y) / (picrange(1)(1) - picrange(1)(0))
                    Dim ix, iy As Double
                    Dim idx() As Integer = {0, 0}
                    Dim posiratio(1) As Double
                    ' Holding the button more than half a second before release snaps to the
                    ' nearest data point; shorter clicks read the cursor position. Timer is
                    ' seconds since midnight, so mstime must come from the same clock.
                    Dim longpress As Boolean = DateAndTime.Timer - mstime > 0.5

                    If longpress Then
                        ' Distance is squared in fractions of the plot, so both axes weigh equally
                        ' whatever the pixel aspect or scale. readplot -1 searches every curve,
                        ' otherwise only that curve.
                        Dim distance As Double = 10000


                        For i = 0 To xx(0).Count - 1
                            If readplot = -1 Or readplot = i Then
                                For j = 0 To xx(0)(i).Count - 1
                                    Dim pr(1) As Double
                                    Dim dis As Double = 0

                                    For k = 0 To 1
                                        pr(k) = posiratiocalc(newrange(k), xx(k)(i)(j), logtag(k))
                                        dis += (pr(k) - xi(k)) ^ 2
                                    Next
                                    If dis < distance Then
                                        distance = dis
                                        posiratio = pr
                                        idx = {i, j}
                                    End If
                                Next
                            End If
                        Next

                        ix = xx(0)(idx(0))(idx(1))
                        iy = xx(1)(idx(0))(idx(1))
                    Else
                        ix = ratioposicalc(newrange(0), xi(0), logtag(0))
                        iy = ratioposicalc(newrange(1), xi(1), logtag(1))
                    End If


                    Dim xa = "x = " + vbfunction.numdisp(ix, 4)
                    Dim ya = "y = " + vbfunction.numdisp(iy, 4)
                    Dim font = New Font("Arial", 8)
                    Dim ghx = Graphics.FromImage(overpic)
                    Dim goh As Integer = -Int(-ghx.MeasureString(xa, font, 1000).Height)
                    Dim gox As Integer = Math.Max(-Int(-ghx.MeasureString(xa, font, 1000).Width), -Int(-ghx.MeasureString(ya, font, 1000).Width))
                    If Not longpress Then
                        Dim rx As Integer = e.X
                        ' The readout box moves to the left of the point when it would cross the
                        ' plot's right edge.
                        If rx + 3 + gox > picrange(0)(1) Then rx -= gox + 6

                        Dim crosspen = New Pen(Brushes.Black, 2)
                        ghx.FillRectangle(Brushes.White, rx + 3, e.Y, gox, goh * 2)
                        ghx.DrawString(xa, font, Brushes.Black, rx + 3, e.Y)
                        ghx.DrawString(ya, font, Brushes.Black, rx + 3, e.Y + goh)
                        ghx.DrawLine(crosspen, e.X - 10, e.Y, e.X + 10, e.Y)
                        ghx.DrawLine(crosspen, e.X, e.Y - 10, e.X, e.Y + 10)
                        crosspen.Dispose()
                    Else
                        Dim RGBc = {RGB(255, 0, 0), RGB(0, 0, 255), _
                                 RGB(0, 255, 0), RGB(0, 255, 255), _
                                 RGB(255, 0, 255)}

                        Dim Brushc = {Brushes.Red, Brushes.Blue, Brushes.Green, Brushes.SkyBlue, Brushes.Purple}
                        Dim peny(4) As Pen
                        For p = 0 To 4
                            peny(p) = New Pen(ColorTranslator.FromWin32(RGBc(p)), 2)
                        Next

                        Dim Epx = CInt(picrange(0)(0) + (picrange(0)(1) - picrange(0)(0)) * posiratio(0))
                        Dim Epy = CInt(picrange(1)(1) - (picrange(1)(1) - picrange(1)(0)) * posiratio(1))

                        Dim rx As Integer = Epx
                        If rx + 3 + gox > picrange(0)(1) Then rx -= gox + 6

                        ghx.FillRectangle(Brushes.White, rx + 3, Epy, gox, goh * 2)
                        ' The readout takes the colour of the snapped curve's pen, npen mod 5.
                        ghx.DrawString(xa, font, Brushc(npen(idx(0)) Mod 5), rx + 3, Epy)
                        ghx.DrawString(ya, font, Brushc(npen(idx(0)) Mod 5), rx + 3, Epy + goh)
                        ghx.DrawLine(peny(npen(idx(0)) Mod 5), Epx - 10, Epy, Epx + 10, Epy)
                        ghx.DrawLine(peny(npen(idx(0)) Mod 5), Epx, Epy - 10, Epx, Epy + 10)
                        For Each p In peny : p.Dispose() : Next
                    End If
                    ghx.Dispose() : font.Dispose()
                    ' The clipboard gets x and y separated by a tab.
                    Clipboard.SetDataObject(CStr(ix) + vbTab + CStr(iy))
                    result = {True, False}
                End If
            End If
            ' Every left release clears the drag state, whether or not it zoomed.
            msdown = False
            reaxis = False
            Return result
        End If
    End Function

    ''' <summary>
    ''' Copies every curve to the clipboard as tab-separated text: a row of names each over two
    ''' columns, a row of units, then one row per point index with an x and y pair per curve.
    ''' Shorter curves leave empty cells, and TrimEnd drops trailing tabs so each row ends at its
    ''' last filled cell. Example: curves of 3 and 1 points give 3 data rows, and the last two hold
    ''' only the first curve's pair.
    ''' </summary>
    Public Shared Sub EveryCurveclip(x As Double()()(), plotname As String(), unit As String())
        Dim stringforclip As String = ""
        Dim xmax As Integer = 0
        For i = 0 To x(0).Count - 1
            stringforclip += plotname(i) + vbTab + vbTab
            If xmax < x(0)(i).Count Then xmax = x(0)(i).Count
        Next
        stringforclip = stringforclip.TrimEnd(vbTab) + vbCrLf
        For j = 0 To x(0).Count - 1
            stringforclip = stringforclip + unit(0) + vbTab + unit(1) + vbTab
        Next
        stringforclip = stringforclip.TrimEnd(vbTab) + vbCrLf
        For i = 0 To xmax - 1
            For j = 0 To x(0).Count - 1
                If i <= x(0)(j).Count - 1 Then
                    stringforclip = stringforclip _
                      + CStr(x(0)(j)(i)) + vbTab + CStr(x(1)(j)(i)) + vbTab
                Else
                    stringforclip += vbTab + vbTab
                End If
            Next
            stringforclip = stringforclip.TrimEnd(vbTab) + vbCrLf
        Next
        Clipboard.SetDataObject(stringforclip)
    End Sub
    ''' <summary>
    ''' Copies one curve as its name, a units line, then one x&lt;tab&gt;y line per point.
    ''' </summary>
    Public Shared Sub thisCurveclip(x As Double()(), plotname As String, unit As String())
        Dim stringforclip As String = plotname + vbCrLf
        stringforclip = stringforclip + unit(0) + vbTab + unit(1) + vbCrLf
        For j = 0 To x(0).Count - 1
            stringforclip = stringforclip + CStr(x(0)(j)) + vbTab + CStr(x(1)(j)) + vbCrLf
        Next
        stringforclip = stringforclip.TrimEnd(vbCrLf)
        Clipboard.SetDataObject(stringforclip)

    End Sub

    ''' <summary>
    ''' Composites the images: the frame first, then each curve in plotsort order so later ones draw
    ''' over earlier ones, then overpic on top. Curve bitmaps are placed at the plot's top-left
    ''' corner less gmargin. In many-plot mode only the frame is drawn.
    ''' </summary>
    Public Shared Sub picpaint(ByRef e As PaintEventArgs, plotsort As Integer(), frame As Bitmap, curve As Bitmap(), overpic As Bitmap, picrange As Integer()(), manyplot As Boolean, gmargin As Integer)
        Dim gpic As Graphics = e.Graphics
        gpic.DrawImage(frame, 0, 0)
        If manyplot Then
        Else
            For n = 0 To curve.Count - 1
                gpic.DrawImage(curve(plotsort(n)), picrange(0)(0) - gmargin, picrange(1)(0) - gmargin)
            Next
            gpic.DrawImage(overpic, 0, 0)
        End If
        Return
    End Sub
End Class
