''' <summary>
''' Drives the main window as a user would and checks what it shows: the first-start dialog and
''' defaults, the type filters, a type's data and its not-latest warning, the language switch, the
''' heat-sink, static and grid inputs with their save and load files, status kept across a restart,
''' and a start without the module data file. Tests start the program through StartMain or
''' StartWith, read and set controls inside Run, and pass any action that raises a dialog to Modal,
''' whose returned texts they search. FileAnswer gives the path for a save or load dialog. The xUnit
''' collection UI runs these tests one at a time, since all of them work on Main and the clipboard.
''' </summary>
<Collection("UI")>
Public Class Form1Tests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder, named with a
    ''' GUID in N form (32 hex digits, no hyphens), and files saved by one test never meet those of
    ''' another.
    ''' </summary>
    Private ReadOnly temp As String = IO.Path.Combine(IO.Path.GetTempPath(), "igbtsim-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Created before any test body runs, because the save dialogs below are answered with
        ' paths inside this folder.
        IO.Directory.CreateDirectory(temp)
    End Sub

    <Fact>
    Public Sub FirstStartShowsForm8FillsTypeListAndSetsDefaults()
        Dim dialogs = StartMain(False)
        Assert.Contains(dialogs, Function(t) t.StartsWith("Form8"))
        Run(Sub()
                ' Seven is the full, unfiltered type list; the filter test expects the same count
                ' once Button9 clears every filter.
                Assert.Equal(7, Main.ComboBox5.Items.Count)
                Assert.Equal("Select module", Main.TabPage1.Text)
                Assert.Equal("Series:", Main.Label1.Text)
                Assert.Equal("90", Main.TextBox22.Text)
                Assert.True(Main.RadioButton2.Checked)
                Assert.Equal("100%", Main.DomainUpDown1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub FiltersNarrowEachOtherAndClearAllRestores()
        StartMain(False)
        Run(Sub()
                ' A voltage of 600 leaves two types, and the other filter shrinks to the two kinds
                ' they have. Picking 7in1 then leaves one type, which becomes the selection by
                ' itself.
                Pick(Main.ComboBox3, "600")
                Assert.Equal({"BXM75-7V06", "BXP50-6V06"}, Main.ComboBox5.Items.Cast(Of String).ToArray)
                Assert.Equal({"6in1", "7in1"}, Main.ComboBox2.Items.Cast(Of String).ToArray)
                Pick(Main.ComboBox2, "7in1")
                Assert.Equal("BXM75-7V06", Main.ComboBox5.Text)
                ' After Button7, the selected type's own values stay in the filters, so ComboBox3
                ' offers just one entry.
                Main.Button7.PerformClick()
                Assert.Equal("7in1", Main.ComboBox2.Text)
                Assert.Equal(1, Main.ComboBox3.Items.Count)
                Main.Button9.PerformClick()
                Assert.Equal(7, Main.ComboBox5.Items.Count)
                Assert.Equal(3, Main.ComboBox3.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingTypeShowsItsDataAndWarnsWhenNotLatest()
        ' An empty list of dialog texts means choosing the latest type raises no message.
        Assert.Empty(StartWith("BXM100-2V12"))
        Run(Sub()
                Assert.Equal("V series", Main.Label59.Text)
                Assert.Equal("100", Main.Label62.Text)
                Assert.Equal("35", Main.TextBox16.Text)
                Assert.Equal("600", Main.TextBox19.Text)
                Assert.Equal("3.3", Main.TextBox20.Text)
                Assert.Equal("0.05", Main.TextBox2.Text)
                ' With the late binding used here, the text is converted to a number for the
                ' comparison, so this passes for any positive value.
                Assert.True(Main.TextBox3.Text > 0)
                Assert.True(Main.PictureBox1.ImageLocation.EndsWith("noimg.jpg"))
            End Sub)
        ' Choosing a type that is not the latest raises a message, so the pick must go through
        ' Modal. The message names the type.
        Dim warn = Modal(Sub() Pick(Main.ComboBox5, "BXM100-6U12"))
        Assert.Contains(warn, Function(t) t.Contains("BXM100-6U12") And t.Contains("not the latest"))
        Modal(Sub() Pick(Main.ComboBox5, "BXP50-6V06"))
        Run(Sub()
                ' BXP50-6V06 has no value for this field, so it shows N/A and can't be edited.
                Assert.Equal("N/A", Main.TextBox20.Text)
                Assert.True(Main.TextBox20.ReadOnly)
            End Sub)
    End Sub

    <Fact>
    Public Sub LanguageSwitchesCaptionsTipsAndHeaders()
        StartMain(False)
        Run(Sub()
                Main.JapaneseToolStripMenuItem.PerformClick()
                Assert.NotEqual("Select module", Main.TabPage1.Text)
                Assert.DoesNotContain("Time", Main.DataGridView1.Columns(1).HeaderText)
                ' Label25 keeps the text 1 after the switch.
                Assert.Equal("1", Main.Label25.Text)
                Main.EnglishToolStripMenuItem.PerformClick()
                Assert.Equal("Select module", Main.TabPage1.Text)
                Assert.Contains("Time", Main.DataGridView1.Columns(1).HeaderText)
                Assert.StartsWith("Select the module type", Main.ToolTip1.GetToolTip(Main.Label2))
            End Sub)
    End Sub

    <Fact>
    Public Sub HeatSinkFactorsInputYourselfAndSv1RoundTrip()
        StartWith("BXM100-2V12")
        Dim file = IO.Path.Combine(temp, "hs.sv1")
        Dim rth1 As Double
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage3
                ' The text converts to Double. It is read while TextBox4 is still computed
                ' (ReadOnly), so it serves as the base value for the factor checks.
                rth1 = Main.TextBox4.Text
                Assert.True(Main.TextBox4.ReadOnly)
                Main.DomainUpDown1.SelectedIndex = 170
                ' Index 170 of DomainUpDown1 scales the value by 1.5, within 3 decimal places; for
                ' example, a base of 0.2 gives 0.3.
                Assert.Equal(rth1 * 1.5, CDbl(Main.TextBox4.Text), 3)
                Main.DomainUpDown4.SelectedIndex = 160
                Assert.Equal(0.1, CDbl(Main.TextBox2.Text), 6)
            End Sub)
        ' Button14 saves the factors set so far to default.sv1, and the last step loads them back.
        Modal(Sub() Main.Button14.PerformClick(), FileAnswer(IO.Path.Combine(temp, "default.sv1")))
        Run(Sub()
                Main.RadioButton5.Checked = True
                Assert.False(Main.TextBox4.ReadOnly)
                ' Once RadioButton5 frees the four boxes, their entries are summed into TextBox3:
                ' 1+2+3+4 = 10.
                Main.TextBox4.Text = "1" : Main.TextBox5.Text = "2" : Main.TextBox6.Text = "3" : Main.TextBox7.Text = "4"
                Assert.Equal("10", Main.TextBox3.Text)
            End Sub)
        Modal(Sub() Main.Button14.PerformClick(), FileAnswer(file))
        Run(Sub() Main.TextBox6.Text = "9")
        ' Button13 loads hs.sv1, replacing the 9 typed after the save. It also sets svfolder to
        ' the folder of the file it loaded.
        Modal(Sub() Main.Button13.PerformClick(), FileAnswer(file))
        Run(Sub()
                Assert.Equal("3", Main.TextBox6.Text)
                Assert.Equal("10", Main.TextBox3.Text)
                Assert.True(Main.RadioButton5.Checked)
                Assert.Equal(temp, Main.svfolder)
            End Sub)
        Modal(Sub() Main.Button13.PerformClick(), FileAnswer(IO.Path.Combine(temp, "default.sv1")))
        Run(Sub()
                Assert.True(Main.RadioButton6.Checked)
                ' Loading default.sv1 brings back the computed mode (RadioButton6) and the 1.5
                ' factor, with both checked against values read after the load.
                Assert.Equal(1.5, CDbl(Main.TextBox4.Text) / rth1, 2)
                Assert.Equal(0.1, CDbl(Main.TextBox2.Text), 6)
            End Sub)
    End Sub

    <Fact>
    Public Sub StaticModesRelabelAndSv2RoundTrip()
        StartWith("BXM100-2V12")
        Dim file = IO.Path.Combine(temp, "st.sv2")
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage2
                ' RadioButton11 relabels the input as Duty and locks TextBox14; RadioButton1
                ' relabels it as Modulation rate and frees it.
                Main.RadioButton11.Checked = True
                Assert.Equal("Duty", Main.Label33.Text)
                Assert.True(Main.TextBox14.ReadOnly)
                Main.RadioButton1.Checked = True
                Assert.Equal("Modulation rate", Main.Label33.Text)
                Assert.False(Main.TextBox14.ReadOnly)
                Main.TextBox16.Text = "20"
            End Sub)
        Modal(Sub() Main.Button16.PerformClick(), FileAnswer(file))
        Run(Sub()
                Main.TextBox16.Text = "30"
                Main.RadioButton2.Checked = True
            End Sub)
        ' The file was saved while TextBox16 was 20 and RadioButton1 was chosen, so loading it
        ' undoes the later 30 and RadioButton2.
        Modal(Sub() Main.Button15.PerformClick(), FileAnswer(file))
        Run(Sub()
                Assert.Equal("20", Main.TextBox16.Text)
                Assert.True(Main.RadioButton1.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub GridEditingKeepsRowNumbersAndSv3RoundTrip()
        StartWith("BXM100-2V12")
        Dim file = IO.Path.Combine(temp, "dy.sv3")
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage4
                ' Exactly one Form4 window is open once TabPage4 is selected.
                Assert.Single(Application.OpenForms.OfType(Of WindowsApplication1.Form4))
                Dim g = Main.DataGridView1
                Main.Button10.PerformClick()
                Main.Button10.PerformClick()
                ' Each Button10 press adds a row to the starting one, so two presses give 3 rows.
                Assert.Equal(3, g.RowCount)
                Assert.Equal("35", CStr(g(4, 1).Value))
                g(1, 1).Value = "2"
                g.ClearSelection()
                g(2, 0).Selected = True
                Main.CopyToolStripMenuItem.PerformClick()
                g.ClearSelection()
                g(2, 1).Selected = True
                ' Insert puts an empty row above the selected one, so the row edited to 2 moves
                ' down. Column 0 is renumbered, so it still reads 1, 2, 3.
                Main.InsertToolStripMenuItem.PerformClick()
                Assert.Equal(4, g.RowCount)
                Assert.Equal({1, 2, 3}, Enumerable.Range(0, 3).Select(Function(r) CInt(g(0, r).Value)))
                g.ClearSelection()
                g(2, 1).Selected = True
                Main.PasteToolStripMenuItem.PerformClick()
                ' The 60 comes from g(2,0), copied before the insert, and lands in the new empty
                ' row.
                Assert.Equal("60", CStr(g(2, 1).Value))
                g.ClearSelection()
                g(3, 1).Selected = True
                Main.ClearToolStripMenuItem.PerformClick()
                Assert.Equal("", CStr(g(3, 1).Value))
                g.ClearSelection()
                For c = 0 To 8 : g(c, 1).Selected = True : Next
                ' Selecting all nine cells of the row deletes the whole row, so the row holding 2
                ' returns to index 1.
                Main.DeleteToolStripMenuItem.PerformClick()
                Assert.Equal(3, g.RowCount)
                Assert.Equal("2", CStr(g(1, 1).Value))
            End Sub)
        Modal(Sub() Main.Button17.PerformClick(), FileAnswer(file))
        Run(Sub()
                ' Button20 leaves a single row, so the rows counted after loading come from the
                ' sv3 file.
                Main.Button20.PerformClick()
                Assert.Equal(1, Main.DataGridView1.RowCount)
            End Sub)
        Modal(Sub() Main.Button18.PerformClick(), FileAnswer(file))
        Run(Sub()
                Assert.Equal(3, Main.DataGridView1.RowCount)
                Assert.Equal("2", CStr(Main.DataGridView1(1, 1).Value))
                Assert.Equal(2, Main.drivecon(0).Length)
            End Sub)
        ' Clipboard lines of unequal length: a short line leaves the cells it lacks as they were.
        Run(Sub()
                Dim g = Main.DataGridView1
                ' Two clipboard lines: 7 and 8 on the first, 9 alone on the second.
                Clipboard.SetText("7" & vbTab & "8" & vbCrLf & "9")
                g.ClearSelection()
                For Each c In {g(2, 0), g(3, 0), g(2, 1), g(3, 1)} : c.Selected = True : Next
                Dim kept = CStr(g(3, 1).Value)
                Main.PasteToolStripMenuItem.PerformClick()
                Assert.Equal({"7", "8", "9", kept}, {g(2, 0), g(3, 0), g(2, 1), g(3, 1)}.Select(Function(c) CStr(c.Value)))
                g.ClearSelection()
                g(2, 1).Selected = True
                ' One row is inserted per clipboard line at the selected row, and the lines are
                ' pasted from column 2. The short second line leaves column 3 of its new row empty
                ' (Nothing).
                Main.InsertCopyToolStripMenuItem.PerformClick()
                Assert.Equal(5, g.RowCount)
                Assert.Equal({"8", "7", "8", "9", Nothing}, {g(1, 1), g(2, 1), g(3, 1), g(2, 2), g(3, 2)}.Select(Function(c) CStr(c.Value)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesStatusAndNextStartRestoresIt()
        StartWith("BXM100-2V12")
        Run(Sub()
                Main.TextBox17.Text = "0.8"
                Main.Label24.Text = "1"
            End Sub)
        ' A second start with True raises no dialogs and shows the values set before the window
        ' closed, so the close stores status that the start restores.
        Assert.Empty(StartMain(True))
        Run(Sub()
                Assert.Equal("0.8", Main.TextBox17.Text)
                Assert.Equal("BXM100-2V12", Main.ComboBox5.Text)
                Assert.Equal("1", Main.Label24.Text)
                Main.Label24.Text = "0"
            End Sub)
    End Sub

    <Fact>
    Public Sub MissingModuleDataAsksToRetryAndCancelEndsTheProgram()
        Dim para = IO.Path.Combine(Folder, "system (never touch or erase)", "mpara.bin")
        ' The file is moved rather than deleted so that Finally can put it back even when an
        ' assertion fails; later tests need it.
        IO.File.Move(para, para & ".away")
        Try
            Dim dialogs = StartMain(True)
            Assert.Contains(dialogs, Function(t) t.Contains("File load error") And t.Contains("mpara.bin"))
            Assert.Contains(dialogs, Function(t) t.Contains("Program start fail"))
            ' Run returns the lambda's result. The window counts as ended if it is disposed or
            ' just hidden.
            Assert.True(Run(Function() Main.IsDisposed OrElse Not Main.Visible))
        Finally
            IO.File.Move(para & ".away", para)
        End Try
    End Sub
End Class
