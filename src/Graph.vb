Partial Public Class Graph
    ''' <summary>
    ''' Curve i on a transparent bitmap covering the plot area plus gmargin on each side, so
    ''' picpaint places it at the plot corner less gmargin. Points become 0..1 fractions of
    ''' newrange by posiratiocalc (log10 where logtag is set), y upward, and neighbours are
    ''' joined. A segment leaving the range is cut at the border by borderpoint, and one wholly
    ''' outside is not drawn. A single point draws nothing.
    ''' </summary>
    Public Shared Function curveplot(xx As Double()(), newrange As Double()(), dpix As Integer(), npen As Integer(), logtag As Boolean(), i As Integer, gmargin As Integer) As Bitmap
        Dim bit As New Bitmap(dpix(0) + 2 * gmargin, dpix(1) + 2 * gmargin)
        Dim g As Graphics = Graphics.FromImage(bit)
        Dim pen As Pen = penset()(npen(i))
        Dim range(1)() As Double
        range(0) = {0, 1}
        range(1) = {0, 1}
        For j = 1 To xx(0).Count - 1
            Dim pp(1)() As Double
            For k = 0 To 1
                pp(k) = {posiratiocalc(newrange(k), xx(k)(j - 1), logtag(k)), posiratiocalc(newrange(k), xx(k)(j), logtag(k))}
            Next
            ' Border crossings plus the ends inside the range, ordered along the segment. The
            ' piece drawn runs from the first to the last of them.
            Dim pts As List(Of Double()) = borderpoint(pp, range)
            For k = 0 To 1
                If 0 <= pp(0)(k) And pp(0)(k) <= 1 And 0 <= pp(1)(k) And pp(1)(k) <= 1 Then pts.Add({pp(0)(k), pp(1)(k)})
            Next
            If pts.Count > 1 Then
                Dim d = {pp(0)(1) - pp(0)(0), pp(1)(1) - pp(1)(0)}
                pts = pts.OrderBy(Function(p) p(0) * d(0) + p(1) * d(1)).ToList
                g.DrawLine(pen, CSng(gmargin + pts(0)(0) * dpix(0)), CSng(gmargin + (1 - pts(0)(1)) * dpix(1)), _
                           CSng(gmargin + pts.Last()(0) * dpix(0)), CSng(gmargin + (1 - pts.Last()(1)) * dpix(1)))
            End If
        Next
        Return bit
    End Function
    ''' <summary>
    ''' Every series of x in one picture: one strip per series from top to bottom, each with its
    ''' own automatic y range and labelled plotname(n) at the left, under one x range shared by
    ''' all and titled title(0) at the bottom. Each strip's slot leaves half a label height above
    ''' and below its frame, so the end ticks' labels fit. A y label is drawn only when it is at
    ''' least a label height from the last one drawn.
    ''' </summary>
    Public Shared Function makegraph2(pix As Integer(), title As String(), plotname As String(), npen As Integer(), x As Double()()(), gmargin As Integer) As Bitmap
        Dim picx As Integer = pix(0)
        Dim picy As Integer = pix(1)
        Dim num As Integer = x(0).Count
        Dim frame As New Bitmap(picx, picy)
        Dim g As Graphics = Graphics.FromImage(frame)
        g.FillRectangle(Brushes.White, 0, 0, picx, picy)
        Dim font2 As New Font("Arial", 9)
        Dim font As New Font("Arial", 10)
        Dim font3 As New Font("Arial", 8)
        Dim axitopy As Integer = -Int(-g.MeasureString(title(0), font, 1000).Height)
        Dim axitopxwidth As Integer = -Int(-g.MeasureString(title(0), font, 1000).Width)
        Dim axinumheight As Integer = -Int(-g.MeasureString(title(0), font3, 1000).Height)

        Dim xrange(1) As Double
        Dim ax As String()() = rangecalc(x(0), xrange, picx, False)
        Dim yrange(num - 1)() As Double
        Dim ay(num - 1)()() As String
        Dim namewidth As Integer = 0
        Dim yaxiwidth As Integer = 0
        For n = 0 To num - 1
            yrange(n) = New Double(1) {}
            ay(n) = rangecalc({x(1)(n)}, yrange(n), picy, False)
            namewidth = Math.Max(namewidth, -Int(-g.MeasureString(plotname(n), font2, 1000).Width))
            For j = 0 To ay(n)(0).Count - 1
                yaxiwidth = Math.Max(yaxiwidth, CInt(ay(n)(2)(j)))
            Next
        Next

        Dim frameleft As Integer = gmargin + namewidth + yaxiwidth + 4
        Dim r1 As Integer = picx - gmargin - CInt(CInt(ax(2)(ax(2).Count - 1)) / 2) - frameleft
        Dim xlabely As Integer = picy - gmargin - axitopy - axinumheight
        Dim sh As Double = (xlabely - gmargin) / num
        Dim r2 As Integer = CInt(sh) - axinumheight
        Dim axis = New Pen(Color.Black, 1)
        Dim gpen = New Pen(Color.Gray, 1)
        gpen.DashStyle = Drawing2D.DashStyle.Dash
        Dim penp() As Pen = penset()

        g.DrawString(title(0), font, Brushes.Black, CInt(frameleft + r1 / 2 - axitopxwidth / 2), xlabely + axinumheight)
        For j = 0 To ax(0).Count - 1
            Dim xp As Integer = frameleft + CInt((ax(1)(j) - xrange(0)) / (xrange(1) - xrange(0)) * r1)
            g.DrawString(ax(0)(j), font3, Brushes.Black, xp - CInt(ax(2)(j) / 2), xlabely)
        Next

        For n = 0 To num - 1
            Dim frametop As Integer = gmargin + CInt(n * sh) + CInt(axinumheight / 2)
            Dim nameheight As Integer = -Int(-g.MeasureString(plotname(n), font2, 1000).Height)
            g.DrawString(plotname(n), font2, Brushes.Black, gmargin, frametop + CInt((r2 - nameheight) / 2))
            g.DrawRectangle(axis, frameleft, frametop, r1, r2)

            For j = 0 To ax(0).Count - 1
                Dim xp As Integer = frameleft + CInt((ax(1)(j) - xrange(0)) / (xrange(1) - xrange(0)) * r1)
                If xp <> frameleft And xp <> frameleft + r1 Then g.DrawLine(gpen, xp, frametop, xp, frametop + r2)
            Next
            Dim lasty As Integer = Integer.MaxValue
            For j = 0 To ay(n)(0).Count - 1
                Dim yp As Integer = frametop + CInt((yrange(n)(1) - ay(n)(1)(j)) / (yrange(n)(1) - yrange(n)(0)) * r2)
                If yp <> frametop And yp <> frametop + r2 Then g.DrawLine(gpen, frameleft, yp, frameleft + r1, yp)
                If lasty - yp >= axinumheight Then
                    g.DrawString(ay(n)(0)(j), font3, Brushes.Black, frameleft - 2 - yaxiwidth + CInt((yaxiwidth - CInt(ay(n)(2)(j))) / 2), yp - CInt(axinumheight / 2))
                    lasty = yp
                End If
            Next

            For j = 1 To x(0)(n).Count - 1
                g.DrawLine(penp(npen(n)), _
                    CSng(frameleft + posiratiocalc(xrange, x(0)(n)(j - 1), False) * r1), CSng(frametop + r2 - posiratiocalc(yrange(n), x(1)(n)(j - 1), False) * r2), _
                    CSng(frameleft + posiratiocalc(xrange, x(0)(n)(j), False) * r1), CSng(frametop + r2 - posiratiocalc(yrange(n), x(1)(n)(j), False) * r2))
            Next
        Next
        Return frame
    End Function
End Class
