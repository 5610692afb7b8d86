' Lays out and drives the result window for a loss and temperature calculation. Every resize
' places three graph boxes, four group boxes and four buttons, and the graphs redraw through
' graphredraw once their pen data exist. Paint and mouse events of each box pass its index in pict
' to Graph.picpaint or the pic_mouse_* handlers, so all per-picture arrays share that index. The
' buttons print the window, save it as an image, or write the sampled result arrays to a delimited
' text file with a header line, a caption row and one row per sample. Printing and image saving
' both render the window with DrawToBitmap followed by drawchildren.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Math
Imports System.Double
Imports System.Drawing.Imaging
Imports System.Threading

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' One dictionary per entry; csvfile_save reads its column captions from msg(0) under keys made
    ''' of "Curve_text" plus a number.
    ''' </summary>
    Public msg(Form1.confidential - 1) As Dictionary(Of String, String)
    Dim newlb As New List(Of Label)
    Dim ctrtext(Form1.confidential - 1)() As String
    Dim tips(Form1.confidential - 1)() As String
    Dim control(Form1.confidential - 1)() As Object

    Private calhsink, onlyavetemp As Boolean
    ''' <summary>
    ''' In caltag 2 the first CSV column is yy(20 + blanknum), one of the condition arrays from
    ''' fodat onward; for example, blanknum 2 picks index 22, icdat.
    ''' </summary>
    Private blanknum As Integer = -1
    Dim t1cycle As Double
    Dim nsamp As Integer
    Dim timedat(), fodat(), icdat(), fcdat(), pfdat(), modrdat(), vccdat(), modarmdat(), rgondat(), rgoffdat(), _
        igbtlossdat(), fwdlossdat(), ivilossdat(), ivdlossdat(), onlossdat(), offlossdat(), rrlossdat(), _
         tigbtdat(), tfwddat(), tcasedat(), tfindat(), _
        tigbtmaxdat(), tfwdmaxdat(), tcasemaxdat(), tfinmaxdat(), tigbtmindat(), tfwdmindat(), tcasemindat(), tfinmindat() As Double
    ''' <summary>
    ''' Number of sample rows csvfile_save writes; the row counter is also a Double and is converted
    ''' to an array index on each access.
    ''' </summary>
    Dim nsampdat As Double
    Const numpic As Integer = 3
    ''' <summary>
    ''' pix holds the graph width and height set by Form2_Resize; picrange and the arrays below hold
    ''' one entry per graph box, indexed like pict.
    ''' </summary>
    Dim pix(), picrange(numpic - 1)()() As Integer
    Dim manyplot(numpic - 1) As Boolean
    Dim plotsort(numpic - 1)() As Integer
    Dim selp As Integer
    Dim npen(numpic - 1)() As Integer
    Dim gmargin(numpic - 1) As Integer
    Dim pict As New List(Of PictureBox)
    ''' <summary>
    ''' Tab-separated line written first in the CSV, with its tabs replaced by the chosen delimiter.
    ''' </summary>
    Dim header As String
    Dim tc0, ta0 As Double
    Dim time(), tfwdcase(), tfwdcasedat() As Double
    ' Samples per output cycle in the loss calculation.
    Const nsamp1c As Integer = 100
    ' Half the FFT length, a power of two: nsamp = 2 * fourienum.
    Const fourienum As Integer = 128
    Const lossfouriemag As Integer = 4
    ' Samples kept for the graphs; Form2_Load halves it for a single point.
    Dim nsampgraph As Integer = 2048
    ' fo stays below fc / 4, with fc entered in kHz.
    Const fcmag As Integer = 250

    Private Sub Form2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim w As Integer
        Dim h As Integer
        Dim sw, sh As Integer
        Dim w1, w2, h1, h2 As Integer
        Dim gg() As GroupBox
        Dim gx(), gy() As Integer, i, j As Integer
        Dim bb() As Button
        Dim k As Integer

        ' pict is filled only on the first resize, and its order fixes the index every event
        ' handler passes on: PictureBox1 is 0, PictureBox2 is 1, PictureBox3 is 2.
        If pict.Count = 0 Then pict.AddRange(New PictureBox() {PictureBox1, PictureBox2, PictureBox3})
        sw = Me.Width
        sh = Me.Height
        ' Each graph gets the space left beside the fixed controls, at most half the window and at
        ' least 200 by 150; for a 1200 by 800 window, w = Max(Min(726, 581), 200) = 581 and h =
        ' Max(Min(460, 370), 150) = 370.
        w = sw - 474
        h = sh - 340

        'These are my ridiculous min/max settings
        w = Max(Min(w, (sw - 38) / 2), 200)
        h = Max(Min(h, (sh - 60) / 2), 150)
        w1 = Max(454, 18 + w)
        h1 = Max(3 * 97 + 2, 18 + h)
        pix = New Integer() {w, h}
        For i = 0 To numpic - 1
            pict(i).Width = w
            pict(i).Height = h
            ' npen(0) stays Nothing until graph data exist, so earlier resizes only size the boxes
            ' without drawing.
            If npen(0) IsNot Nothing Then
                graphredraw(i)
                pict(i).Refresh()
            End If
        Next

        ' Box 1 sits at the top right, and boxes 0 and 2 sit in the lower row, left and right; w1
        ' and h1 are at least 454 and 293 so the top-left control area never shrinks.
        pict(0).Top = h1
        pict(0).Left = 12
        pict(1).Top = 12
        pict(1).Left = w1
        pict(2).Top = h1
        pict(2).Left = w1

        'put GroupBoxes
        w2 = Max(Int((w - 436) / 2), 0)
        h2 = Max(Int((h - 3 * 91) / 2), 0)

        gg = {GroupBox1, GroupBox2, GroupBox3, GroupBox4}
        gx = {340, 12, 12, 238}
        gy = {12, 12, 130, 12}

        For j = 0 To 3
            gg(j).Left = gx(j) + w2
            gg(j).Top = gy(j) + h2
        Next

        'put buttons
        Dim btnx() As Integer, btny() As Integer
        bb = {Button3, Button1, Button2, Button4}
        btnx = {12, 121, 230, 358}
        btny = {260, 260, 260, 260}
        For k = 0 To 3
            bb(k).Left = btnx(k) + w2
            bb(k).Top = btny(k) + h2
        Next

    End Sub

    ''' <summary>
    ''' Counts one FFT run as done and estimates the remaining time as (remaining runs + 0.5) *
    ''' calctime; the label on Form1 is only lowered, and only when the drop exceeds 1. For example,
    ''' numftt 10 and calctime 2 give 9 and 19, shown as 19.00 only if the label read more than 20.
    ''' The decremented count is returned.
    ''' </summary>
    Private Function restdisp(ByVal numftt As Integer, ByVal calctime As Double) As Double
        numftt -= 1
        ' CDbl parses the label text in the current culture, the same culture ToString("F2")
        ' writes it in.
        If (numftt + 0.5) * calctime < CDbl(Form1.Label79.Text) - 1 Then
            Form1.Label79.Text = ((numftt + 0.5) * calctime).ToString("F2")
            Form1.Refresh()
        End If

        Return numftt

    End Function

    ''' <summary>
    ''' Prints the whole window as a single landscape page once the user confirms the print dialog.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim pd = New PrintDocument()
        pd.DefaultPageSettings.Landscape = True

        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim pdi As New PrintDialog()
        pdi.Document = pd
        If pdi.ShowDialog = Windows.Forms.DialogResult.OK Then
            pd.Print()
        End If
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim bm As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bm, New Rectangle(0, 0, Me.Width, Me.Height))
        drawchildren(bm, Me)
        Dim r As RectangleF = e.Graphics.VisibleClipBounds
        If r.IsEmpty Then r = e.MarginBounds

        ' Fits the window into r without distortion; a 1000 by 600 window on an 1100 by 850 area
        ' is wider in proportion, so the width stays 1100 and the height becomes 1100 * 600 / 1000
        ' = 660.
        If (Me.Height / Me.Width > r.Height / r.Width) Then r.Width = (r.Height * Me.Width / Me.Height) Else r.Height = r.Width * Me.Height / Me.Width

        e.Graphics.DrawImage(bm, r)
        bm.Dispose()
        e.HasMorePages = False

    End Sub

    ' Under Mono, DrawToBitmap paints a control without its child controls, so they are drawn onto
    ' bm here, back to front, each at its place in the window. On Windows they are already there.
    Private Sub drawchildren(ByVal bm As Bitmap, ByVal parent As Control)
        ' Type.GetType("Mono.Runtime") returns a type only when running on Mono.
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        ' Index 0 of Controls is the front of the z-order, so counting down paints the front-most
        ' control last.
        For i As Integer = parent.Controls.Count - 1 To 0 Step -1
            Dim c As Control = parent.Controls(i)
            If c.Visible And c.Width > 0 And c.Height > 0 Then
                Dim cb As New Bitmap(c.Width, c.Height)
                c.DrawToBitmap(cb, New Rectangle(0, 0, c.Width, c.Height))
                ' The bitmap of the form starts at the window's outer corner and includes the
                ' title bar and border, so the client-relative point is shifted by the client
                ' area's offset from Left and Top.
                Dim p As Point = Me.PointToClient(parent.PointToScreen(c.Location))
                p.Offset(Me.PointToScreen(Point.Empty).X - Me.Left, Me.PointToScreen(Point.Empty).Y - Me.Top)
                Using g As Graphics = Graphics.FromImage(bm)
                    g.DrawImage(cb, p)
                End Using
                ' Grandchildren are drawn after their parent so they land on top of it.
                drawchildren(bm, c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves a picture of the whole window in the format picked by the file name's extension.
    ''' </summary>
    Private Sub picture_save(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim bm As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bm, New Rectangle(0, 0, Me.Width, Me.Height))
        drawchildren(bm, Me)

        'compatible with XP
        Dim dialog As New System.Windows.Forms.SaveFileDialog()
        dialog.Filter = "Bitmap(*.bmp)|*.bmp|TIFF(*.tif)|*.tif|JPEG(*.jpg)|*.jpg"

        dialog.InitialDirectory = Form1.rstfolder
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'using "dialog.filename" below
            If Strings.Right(dialog.FileName, 3) = "bmp" Then
                bm.Save(dialog.FileName, ImageFormat.Bmp)
            ElseIf Strings.Right(dialog.FileName, 3) = "tif" Then
                bm.Save(dialog.FileName, ImageFormat.Tiff)
            Else
                bm.Save(dialog.FileName, ImageFormat.Jpeg)
            End If
            ' Remembers the chosen folder, the text before the last directory separator, as the
            ' starting folder for the next dialog.
            Form1.rstfolder = Strings.Left(dialog.FileName, InStrRev(dialog.FileName, IO.Path.DirectorySeparatorChar) - 1)
        End If
        bm.Dispose()
    End Sub

    Private Sub csvfile_save(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' filesave returns a list: fk(0) = 1 leaves without writing, fk(0) = 2 reports that the
        ' file could not be written, and otherwise fk(1) is the path and fk(2) an open TextWriter.
        Dim fk As ArrayList = filesave("CSV-eliminator camma(*.csv)|*.csv|Text-eliminator tab(*.txt)|*.txt", "", Form1.rstfolder, "")
        If fk(0) = 1 Then Exit Sub
        Form1.rstfolder = Strings.Left(fk(1), InStrRev(fk(1), IO.Path.DirectorySeparatorChar) - 1)
        Dim tw As TextWriter
        If fk(0) = 2 Then
            MsgBox(Form1.msg(0)("filesave_error0") & fk(1) & Form1.msg(0)("filesave_error1"), MsgBoxStyle.Critical)
            Exit Sub
        End If
        tw = fk(2)

        Dim csvtab As Boolean = True
        If Strings.Right(fk(1), 3) = "txt" Then csvtab = False

        Dim delim As String
        ' A .txt file uses tabs; a CSV uses commas when Form1.decdot is set and semicolons
        ' otherwise, so the delimiter never collides with the decimal separator.
        If Not csvtab Then
            delim = Chr(9)
        ElseIf Form1.decdot Then
            delim = ","
        Else
            delim = ";"
        End If

        tw.WriteLine(header.Replace(Chr(9), delim))

        Dim i As Integer
        ' The column numbers below index this list: 0 time, 1 to 7 losses, 8 to 11 temperatures,
        ' 12 to 15 maxima, 16 to 19 minima, and 20 to 28 the operating conditions.
        Dim yy()() As Double = {timedat, igbtlossdat, ivilossdat, onlossdat, offlossdat, fwdlossdat, ivdlossdat, _
            rrlossdat, tigbtdat, tfwddat, tcasedat, tfindat, tigbtmaxdat, tfwdmaxdat, tcasemaxdat, tfinmaxdat, _
            tigbtmindat, tfwdmindat, tcasemindat, tfinmindat, fodat, fcdat, icdat, pfdat, modrdat, vccdat, _
            rgondat, rgoffdat, modarmdat}
        ' Caption number for each column from 1 to 19; entry 0 is unused because column 0 takes
        ' the time caption.
        Dim curvenum As Integer() = {0, 16, 17, 18, 19, 20, 21, 22, 0, 1, 2, 3, 5, 8, 11, 14, 6, 9, 12, 15}
        ' With caltag 1 and onlyavetemp False, the four temperature columns use caption numbers 4,
        ' 7, 10 and 13 instead of 0 to 3.
        If caltag = 1 And onlyavetemp = False Then
            curvenum(8) = 4
            curvenum(9) = 7
            curvenum(10) = 10
            curvenum(11) = 13
        End If
        Dim cap(28) As String
        cap(0) = Form1.msg(0)("form4_time")


        For i = 1 To 19
            cap(i) = msg(0)("Curve_text" + curvenum(i).ToString)
            ' Columns 1 to 7 are losses in watts; columns 8 to 19 are temperatures.
            If i < 8 Then
                cap(i) += "[W]"
            Else
                cap(i) += "[deg.C]"
            End If
        Next i

        Dim la() As Label = {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9}
        ' Captions 20 to 28 come from the nine labels, with line breaks flattened, and line up
        ' with yy(20) to yy(28).
        For i = 0 To 8
            cap(i + 20) = la(i).Text.Replace(vbCr, " ")
        Next

        Dim csvnums() As Integer = {0}
        Dim maxnum As Integer

        ' Each case lists the columns to write, and maxnum equals the list's length. Cases without
        ' calhsink drop columns 11, 15 and 19 (tfindat and its maximum and minimum). Only caltag
        ' values 0, 1 and 2 are handled.
        If caltag = 1 And calhsink = True Then
            maxnum = 29
            csvnums = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28}
        ElseIf caltag = 1 And calhsink = False Then
            maxnum = 26
            csvnums = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 16, 17, 18, 20, 21, 22, 23, 24, 25, 26, 27, 28}
        ElseIf caltag = 0 And calhsink = True Then
            maxnum = 12
            csvnums = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11}
        ElseIf caltag = 0 And calhsink = False Then
            maxnum = 11
            csvnums = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
        ElseIf caltag = 2 And calhsink = True Then
            maxnum = 20
            csvnums = New Integer() {20 + blanknum, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19}
        ElseIf caltag = 2 And calhsink = False Then
            maxnum = 17
            csvnums = New Integer() {20 + blanknum, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 16, 17, 18}
        End If

        Dim j As Integer
        ' Every column j takes its caption and its data through the same csvnums(j), which keeps
        ' header and values aligned; the last column ends the line instead of adding a delimiter.
        For j = 0 To maxnum - 2
            tw.Write(cap(csvnums(j)) + delim)
        Next
        tw.Write(cap(csvnums(maxnum - 1)) + vbCrLf)

        Dim ii As Double
        ' Writes one line per sample, nsampdat lines in all.
        For ii = 0 To nsampdat - 1
            For j = 0 To maxnum - 2
                tw.Write(CStr(yy(csvnums(j))(ii)) + delim) 'nsampdat intsize+1
            Next
            tw.Write(CStr(yy(csvnums(maxnum - 1))(ii)) + vbCrLf) 'nsampdat intsize+1
        Next ii

        tw.Close()

    End Sub

    Private Sub Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' The sender's position in pict selects which graph's arrays are painted.
        Dim i = pict.IndexOf(sender)
        Call Graph.picpaint(e, plotsort(i), frame(i), curve(i), overpic(i), picrange(i), manyplot(i), gmargin(i))
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        selp = -1
    End Sub
    Private Sub PictureBox1_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Dim i = pict.IndexOf(sender)
        pic_mouse_down(i, e)
    End Sub
    Private Sub PictureBox1_Move(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim i = pict.IndexOf(sender)
        pic_mouse_move(i, e)
    End Sub
    Private Sub PictureBox1_Up(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Dim i = pict.IndexOf(sender)
        pic_mouse_up(i, e)
    End Sub
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        ' Returns at once when selp is -1; otherwise it waits 300 ms, clears the box's tooltip and
        ' resets selp to -1.
        If selp = -1 Then Exit Sub
        Thread.Sleep(300)
        ToolTip1.SetToolTip(sender, "")
        selp = -1
    End Sub


    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        Dim i = pict.IndexOf(sender)
        Call Graph.picpaint(e, plotsort(i), frame(i), curve(i), overpic(i), picrange(i), manyplot(i), gmargin(i))
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        selp = -1
    End Sub
    Private Sub PictureBox2_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Dim i = pict.IndexOf(sender)
        pic_mouse_down(i, e)
    End Sub
    Private Sub PictureBox2_Move(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        Dim i = pict.IndexOf(sender)
        pic_mouse_move(i, e)
    End Sub
    Private Sub PictureBox2_Up(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        Dim i = pict.IndexOf(sender)
        pic_mouse_up(i, e)
    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        If selp = -1 Then Exit Sub
        Thread.Sleep(300)
        ToolTip1.SetToolTip(sender, "")
        selp = -1
    End Sub

    Private Sub PictureBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox3.Paint
        Dim i = pict.IndexOf(sender)
        Call Graph.picpaint(e, plotsort(i), frame(i), curve(i), overpic(i), picrange(i), manyplot(i), gmargin(i))
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        selp = -1
    End Sub
    Private Sub PictureBox3_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        Dim i = pict.IndexOf(sender)
        pic_mouse_down(i, e)
    End Sub
    Private Sub PictureBox3_Move(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        Dim i = pict.IndexOf(sender)
        pic_mouse_move(i, e)
    End Sub
    Private Sub PictureBox3_Up(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        Dim i = pict.IndexOf(sender)
        pic_mouse_up(i, e)
    End Sub
    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        If selp = -1 Then Exit Sub
        Thread.Sleep(300)
        ToolTip1.SetToolTip(sender, "")
        selp = -1
    End Sub

End Class
