''' <summary>
''' Tests the result window that the main window opens after a calculation. Every step runs on the
''' shared UI thread from the UI module. Each calculation is started through Modal, which returns
''' the texts of any message windows it closed, so an empty list means the inputs were accepted. The
''' newest Form2 is then read through its text boxes and, by reflection, its private fields. It is
''' closed before the next calculation so that Result finds the new window. Profile fills the
''' dynamic-profile grid before Button19 evaluates it.
''' </summary>
<Collection("UI")>
Public Class Form2Tests
    ''' <summary>
    ''' The button is passed as a function so that the control is fetched on the UI thread inside
    ''' Modal, not on the test thread.
    ''' </summary>
    Private Function Calculate(button As Func(Of Button)) As List(Of String)
        Return Modal(Sub() button().PerformClick())
    End Function

    ''' <summary>
    ''' Application.OpenForms lists windows in the order they opened, so LastOrDefault gives the
    ''' newest result window, or Nothing if none is open.
    ''' </summary>
    Private Function Result() As WindowsApplication1.Form2
        Return OpenOf(Of WindowsApplication1.Form2)().LastOrDefault
    End Function

    <Fact>
    Public Sub OnePointShowsLossesTemperaturesAndGraphs()
        StartWith("BXM100-2V12")
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage2)
        Assert.Empty(Calculate(Function() Main.Button3))
        Run(Sub()
                Dim f = Result()
                ' Assigning the text straight to a Double depends on implicit conversion, so text
                ' that is not a number throws here.
                Dim loss As Double = f.TextBox10.Text
                Assert.InRange(loss, 10, 500)
                ' xUnit's precision argument rounds both values to one decimal place, so the total
                ' loss must match the sum of the two component boxes to about 0.1.
                Assert.Equal(loss, CDbl(f.TextBox11.Text) + CDbl(f.TextBox15.Text), 1)
                ' The three temperature boxes must fall strictly in this order, with TextBox20
                ' highest and TextBox28 lowest.
                Assert.True(CDbl(f.TextBox20.Text) > CDbl(f.TextBox26.Text))
                Assert.True(CDbl(f.TextBox26.Text) > CDbl(f.TextBox28.Text))
                Assert.Equal("40", f.TextBox30.Text)
                Assert.Equal("35", f.TextBox3.Text)
                Assert.NotNull(f.PictureBox1.Width)
                ' The private frame array holds one bitmap per entry, and the check requires that
                ' every one has been created.
                Dim frame = CType(Field(f, "frame"), Bitmap())
                Assert.All(frame, Sub(b) Assert.NotNull(b))
                f.Close()
                ' Closing the first window before the option changes means Result can only pick
                ' the window from the second run.
                Main.RadioButton4.Checked = True
            End Sub)
        Assert.Empty(Calculate(Function() Main.Button3))
        Run(Sub()
                Dim f = Result()
                Assert.Equal("90", f.TextBox26.Text)
                Assert.Equal("", f.TextBox28.Text)
                ' The header must hold the label's text, a tab, a value with no tab or line break,
                ' and then a bare carriage return that is not followed by a line feed.
                Assert.Matches(Text.RegularExpressions.Regex.Escape(f.Label29.Text) & "\t[^\t\r\n]+\r(?!\n)", CStr(Field(f, "header")))
                f.Close()
            End Sub)
    End Sub

    ''' <summary>The jobs the default printer has had, as CUPS lists them.</summary>
    Private Function PrintJobs() As Integer
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim n = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        ' The output is read to the end before waiting, so a full pipe cannot keep lpstat blocked
        ' while the test waits for it to exit.
        p.WaitForExit()
        Return n
    End Function

    <Fact>
    Public Sub SaveImageDataExportAndPrintWriteTheirOutput()
        StartWith("BXM100-2V12")
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage2)
        Calculate(Function() Main.Button3)
        ' A new GUID-named folder keeps each run's saved files apart.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "igbtsim-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Modal(Sub() Result().Button1.PerformClick(), FileAnswer(IO.Path.Combine(dir, "r.bmp")))
        Modal(Sub() Result().Button2.PerformClick(), FileAnswer(IO.Path.Combine(dir, "r.csv")))
        Modal(Sub() Result().Button2.PerformClick(), FileAnswer(IO.Path.Combine(dir, "r.txt")))
        ' The picture box's corner is converted to screen and then to the form's client
        ' coordinates, which locates the graph inside the saved image.
        Dim graph = Run(Function() New Rectangle(Result().PointToClient(Result().PictureBox1.PointToScreen(Point.Empty)), Result().PictureBox1.Size))
        Using b As New Bitmap(IO.Path.Combine(dir, "r.bmp"))
            Dim colours As New HashSet(Of Integer)
            ' Every third pixel along the graph's middle row is sampled. More than two distinct
            ' colours means the saved image holds more than a blank graph.
            For x = graph.Left To graph.Right - 1 Step 3
                colours.Add(b.GetPixel(x, graph.Top + graph.Height \ 2).ToArgb)
            Next
            Assert.True(colours.Count > 2)
        End Using
        Dim csv = IO.File.ReadAllText(IO.Path.Combine(dir, "r.csv"))
        Assert.Contains("BXM100-2V12", csv)
        Assert.Contains("Tj(IGBT)", csv)
        Assert.Contains("module type" & vbTab & "BXM100-2V12", IO.File.ReadAllText(IO.Path.Combine(dir, "r.txt")))
        Dim pdfs = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim since = Now
        Dim jobs = PrintJobs()
        Modal(Sub() Result().Button3.PerformClick(),
              Function(d)
                  Dim ok = Enumerate(d).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                  ' Returning False lets Modal close any other window. Only a window titled Print
                  ' that has an OK button is answered.
                  If d.Text <> "Print" Or ok Is Nothing Then Return False
                  ' The click is posted rather than made directly, so that the answer returns and
                  ' Modal finishes its pass before the dialog closes.
                  d.BeginInvoke(New Action(AddressOf ok.PerformClick))
                  Return True
              End Function)
        ' Exactly one new job must appear for the single print.
        Assert.Equal(jobs + 1, PrintJobs())
        Dim page As IO.FileInfo = Nothing
        For i = 1 To 100
            ' A file counts if it was written no earlier than one second before printing began.
            ' This allows for coarse file timestamps. The loop polls for up to 100 × 200 ms, which
            ' is 20 s.
            page = If(IO.Directory.Exists(pdfs), New IO.DirectoryInfo(pdfs).GetFiles("*.pdf").Where(Function(p) p.LastWriteTime >= since.AddSeconds(-1)).FirstOrDefault, Nothing)
            If page IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' The extra pause gives the PDF time to finish writing before it is read.
        Threading.Thread.Sleep(500)
        ' In PDF, /Image marks an embedded image object, so the page contains the printed graph.
        Assert.Contains("/Image", IO.File.ReadAllText(page.FullName))
        Run(Sub() Result().Close())
    End Sub

    <Fact>
    Public Sub SweepRunsOverTheBlankBoxAndRefusesWithoutOne()
        StartWith("BXM100-2V12")
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage2
                Main.CheckBox1.Checked = True
            End Sub)
        ' With the sweep option on, the calculation is refused with a message about the sweep
        ' parameter box while TextBox16 still holds text.
        Assert.Contains(Calculate(Function() Main.Button3), Function(t) t.Contains("Sweep parameter box"))
        ' Clearing TextBox16 makes it the blank box that the sweep runs over.
        Run(Sub() Main.TextBox16.Text = "")
        Calculate(Function() Main.Button3)
        Run(Sub()
                Dim f = Result()
                Dim x = CType(Field(f, "x"), Double()()()())
                ' The private x array is indexed four levels deep. Its first series must have 51
                ' points, and its largest value must equal the smaller of 71 and 80 to six decimal
                ' places.
                Assert.Equal(51, x(0)(0)(0).Length)
                Assert.Equal(x(0)(0)(0).Max, Math.Min(71, 80), 6)
                Assert.All(CType(Field(f, "title"), String()()), Sub(t) Assert.StartsWith("Output current", t(0)))
                f.Close()
                Main.CheckBox1.Checked = False
                ' With the sweep off, a value of 1000 in that box must be refused as out of range.
                Main.TextBox16.Text = "1000"
            End Sub)
        Assert.Contains(Calculate(Function() Main.Button3), Function(t) t.Contains("out of range"))
    End Sub

    Private Sub Profile(ParamArray rows As String()())
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage4
                For Each r In rows
                    Main.Button10.PerformClick()
                    ' Button10 adds a row, and the second-to-last grid row is taken as that new
                    ' row. r(c) is written to column c + 1, so column 0 is never written, and a
                    ' Nothing leaves its cell at the default.
                    Dim n = Main.DataGridView1.RowCount - 2
                    For c = 0 To r.Length - 1
                        If r(c) IsNot Nothing Then Main.DataGridView1(c + 1, n).Value = r(c)
                    Next
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub DynamicProfileCyclicAndOneShot()
        StartWith("BXM100-2V12")
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage4)
        Run(Sub()
                Dim g = Main.DataGridView1
                ' A new session starts with one row holding "1" and "0", and its column 1 cannot
                ' be edited.
                Assert.Equal({"1", "0"}, {CStr(g(0, 0).Value), CStr(g(1, 0).Value)})
                Assert.True(g(1, 0).ReadOnly)
            End Sub)
        Profile({"0"}, {"1", Nothing, Nothing, "50"}, {"2", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "1"})
        Assert.Empty(Calculate(Function() Main.Button19))
        Run(Sub()
                Dim f = Result()
                Assert.True(CDbl(f.TextBox20.Text) > CDbl(f.TextBox26.Text))
                ' The private manyplot flags must have their third entry set after this profile.
                Assert.True(CType(Field(f, "manyplot"), Boolean())(2))
                f.Close()
                Main.RadioButton9.Checked = True
            End Sub)
        Assert.Empty(Calculate(Function() Main.Button19))
        Run(Sub() Result().Close())
    End Sub

    <Fact>
    Public Sub DynamicProfileErrors()
        StartWith("BXM100-2V12")
        Profile({"0"})
        Assert.Contains(Calculate(Function() Main.Button19), Function(t) t.Contains("more than 2"))
        Profile({"2"}, {"1"})
        Assert.Contains(Calculate(Function() Main.Button19), Function(t) t.Contains("smaller than previous"))
        Run(Sub() Main.DataGridView1(1, 2).Value = "3")
        Run(Sub() Main.DataGridView1(8, 1).Value = "4")
        ' Either message is accepted. Column 8 takes only 1, 2 or 3 (rows below use "1" and "2"),
        ' so "4" must be refused.
        Assert.Contains(Calculate(Function() Main.Button19), Function(t) t.Contains("must be 1 or 2 or 3") Or t.Contains("out of range"))

        ' Between two DC rows the current may reach root two times its limit (71 Arms), beyond
        ' them not: only row 3 is refused.
        StartWith("BXM100-2V12")
        Profile({"0", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "1"}, {"1", Nothing, Nothing, "90", Nothing, Nothing, Nothing, "1"},
                {"2", Nothing, Nothing, "90", Nothing, Nothing, Nothing, "2"})
        ' Only row 3 may be reported. Rows 2 and 3 both hold "90" in column 4 but differ in column
        ' 8, "1" against "2".
        Dim texts = Calculate(Function() Main.Button19)
        Assert.Contains(texts, Function(t) t.Contains("#3") And t.Contains("out of range"))
        Assert.DoesNotContain(texts, Function(t) t.Contains("#2"))
    End Sub
End Class
