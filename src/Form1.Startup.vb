' Startup path for the main form. Form1_Load builds the control arrays and the transparent labels
' over the grid, fills the up-down lists, and parses each tab-separated language table into nested
' text, tip, name and URL arrays. It then loads module data through readmodule and restores the
' last session from status.bin. If that restore fails, it shows Form8 and applies defaults
' instead. Label24 holds the active language index, and its TextChanged handler reapplies all
' texts. The combo handlers and clear buttons all end in conditionlimit.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgv = DataGridView1
        ' InStr returns 0 when no dot is found, so decdot is True only when the current culture
        ' writes 1.1 with a dot; values read later have "." and "," swapped to match.
        decdot = InStr(1.1.ToString("F1"), ".") <> 0


        'set downud
        dud = New DomainUpDown() {DomainUpDown1, DomainUpDown2, DomainUpDown3, DomainUpDown4}
        'set cob
        cob = New ComboBox() {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5}
        ' One entry per combo box in cob, in the same order.
        cobindex = {1, 3, 4, 5, 0}

        ' Order matters: status.bin stores one radio state per line in this order, and rbinit in
        ' the fallback indexes into this array.
        Dim rbs As RadioButton() = New RadioButton() {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton7, RadioButton8, RadioButton9, RadioButton10, RadioButton11, RadioButton5, RadioButton6, RadioButton12, RadioButton13}

        ' The 24 boxes match, position for position, the text lines in status.bin and the 24
        ' entries of deftext in the fallback.
        Dim tbs As TextBox() = New TextBox() {TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox22, TextBox23, TextBox24, TextBox25, TextBox26, TextBox27, TextBox3, TextBox2}

        Dim apusr As String = Application.ExecutablePath
        ' Cutting at the last separator keeps the trailing separator, so folder names can be
        ' appended directly, e.g. "...\app\tool.exe" gives "...\app\".
        Dim apfolder As String = Strings.Left(apusr, InStrRev(apusr, IO.Path.DirectorySeparatorChar))
        svfolder = apfolder & "save file"
        rstfolder = apfolder & "result"

        ' Row header width is fixed so the label positions computed from RowHeadersWidth stay
        ' aligned.
        dgv.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        ' Each label sits over one column header at the running sum of widths, e.g. header 40 and
        ' widths 60, 80 give lefts 40 and 100.
        Dim lbloc As Integer = dgv.RowHeadersWidth
        For c = 0 To dgv.ColumnCount - 1
            newlb.Add(New System.Windows.Forms.Label)
            With newlb.Last
                .Name = "HeaderText" & c
                dgv.Controls.Add(newlb.Last)
                .MaximumSize = New Size(dgv.Columns(c).Width, dgv.ColumnHeadersHeight)
                .MinimumSize = New Size(dgv.Columns(c).Width, dgv.ColumnHeadersHeight)
                .BackColor = Color.Transparent
                .BorderStyle = BorderStyle.None
                .Left = lbloc
            End With
            lbloc += dgv.Columns(c).Width
        Next
        ' Extra label over cell (1,0): its left skips the row header and column 0, and it is sized
        ' one pixel narrower and four shorter than that cell.
        newlb.Add(New System.Windows.Forms.Label)
        lb2 = newlb.Last
        lb2.Name = "Initialcell"
        dgv.Controls.Add(lb2)
        lb2.MaximumSize = New Size(dgv.Columns(1).Width - 1, dgv.Rows(0).Height - 4)
        lb2.MinimumSize = New Size(dgv.Columns(1).Width - 1, dgv.Rows(0).Height - 4)
        lb2.BackColor = Color.Transparent
        lb2.BorderStyle = BorderStyle.None
        lb2.Left = dgv.RowHeadersWidth + dgv.Columns(0).Width + 1
        lb2.Top = dgv.ColumnHeadersHeight + 10
        lb2.Image = New Bitmap(apfolder & "img" & IO.Path.DirectorySeparatorChar & "Initial.jpg")
        PictureBox1.ImageLocation = apfolder & "img" & IO.Path.DirectorySeparatorChar & "noimg.jpg"
        PictureBox2.ImageLocation = apfolder & "img" & IO.Path.DirectorySeparatorChar & "thermal model.bmp"
        PictureBox3.ImageLocation = apfolder & "img" & IO.Path.DirectorySeparatorChar & "circuit configuration.bmp"

        'fill in combobox of dud
        For c = 0 To 199
            ' 200 entries from 1000% down to 5% in 5% steps, so index 180 is 1000-900 = 100%;
            ' dud(2) gets 20 powers 2^20 down to 2^1, so index 12 is 2^8 = 256.
            dud(0).Items.Add(1000 - (c * 5) & "%")
            dud(1).Items.Add(1000 - (c * 5) & "%")
            If c < 20 Then
                dud(2).Items.Add(CStr(2 ^ (20 - c)))
            End If
            dud(3).Items.Add(1000 - (c * 5) & "%")
        Next

        ' cc is used as the number of language text columns per table row, and languageitemcount
        ' as the number of URL columns.
        Dim cc As Integer = ContextMenuStrip3.Items.Count
        Dim languageitemcount As Integer = Sitelanguage.DropDownItems.Count

        ' Each table p yields arrays shaped [table][form][language column][entry].
        For p = 0 To confidential - 1
            ReDim allmsg(p)(numform - 1)
            ReDim allctrtext(p)(numform - 1)
            ReDim alltips(p)(numform - 1)
            ReDim url(p)(numform - 1)
            ReDim allmsgname(p)(numform - 1)
            ReDim allctrname(p)(numform - 1)
            ReDim allctrmv(p)(numform - 1)
            For x = 0 To numform - 1
                ReDim allmsg(p)(x)(cc - 1)
                ReDim allctrtext(p)(x)(cc - 1)
                ReDim alltips(p)(x)(cc - 1)
                ReDim url(p)(x)(languageitemcount - 1)
            Next

            Dim msgcount(numform - 1), ctrcount(numform - 1), urlcount(numform - 1) As Integer
            Dim mts(numform - 1), cts(numform - 1), uts(numform - 1) As List(Of Integer)

            For c = 0 To numform - 1
                msgcount(c) = 0
                ctrcount(c) = 0
                urlcount(c) = 0
                mts(c) = New List(Of Integer)
                cts(c) = New List(Of Integer)
                uts(c) = New List(Of Integer)
            Next

            Dim langsplit As List(Of String()) = New List(Of String())
            Dim langrray() As String = dataread.language()(p).Split(vbTab)

            ' Rows are read with a fixed stride of 8 fields, so the layout lines up only when
            ' cc*2+4 is 8. Fields 0..cc-1 hold texts, cc..2cc-1 tips, 2cc the name, 2cc+1 a
            ' control value, 2cc+2 the kind, and 2cc+3 a form tag.
            For l = 0 To langrray.Count / (cc * 2 + 4) - 1
                Dim txt(7) As String
                For x = 0 To 7
                    txt(x) = langrray(l * 8 + x)
                Next
                langsplit.Add(txt)
                ' The last character of the form tag is a 1-based form number, e.g. a tag ending
                ' in "2" gives f = 1; only one digit is read.
                Dim f As Integer = Microsoft.VisualBasic.Right(txt(cc * 2 + 3), 1) - 1
                ' Any kind other than "Message" or "Control" is counted as a URL row.
                If txt(cc * 2 + 2) = "Message" Then
                    msgcount(f) += 1
                    'read dif sentence in each form
                    mts(f).Add(l)
                ElseIf txt(cc * 2 + 2) = "Control" Then
                    ctrcount(f) += 1
                    cts(f).Add(l)
                Else
                    urlcount(f) += 1
                    uts(f).Add(l)
                End If
            Next

            For f = 0 To numform - 1
                ' A count of zero gives an upper bound of -1, which is an empty array.
                ReDim allmsgname(p)(f)(msgcount(f) - 1)
                ReDim allctrname(p)(f)(ctrcount(f) - 1)
                ReDim allctrmv(p)(f)(ctrcount(f) - 1)

                For w = 0 To cc - 1   'because language column start at bar "0" "1" "2"
                    ReDim allmsg(p)(f)(w)(msgcount(f) - 1)
                    ReDim allctrtext(p)(f)(w)(ctrcount(f) - 1)
                    ReDim alltips(p)(f)(w)(ctrcount(f) - 1)
                    For c = 0 To msgcount(f) - 1
                        ' A backslash in the table marks a line break and becomes a carriage
                        ' return; surrounding double quotes are trimmed.
                        allmsg(p)(f)(w)(c) = langsplit(mts(f)(c))(w).Replace("\", vbCr).Trim(""""c)
                        ' Names do not depend on language, so they are stored only on the first
                        ' column pass.
                        If w = 0 Then allmsgname(p)(f)(c) = langsplit(mts(f)(c))(cc * 2)
                    Next c
                    For c = 0 To ctrcount(f) - 1
                        allctrtext(p)(f)(w)(c) = langsplit(cts(f)(c))(w).Replace("\", vbCr).Trim(""""c)
                        alltips(p)(f)(w)(c) = langsplit(cts(f)(c))(w + cc).Replace("\", vbCr).Trim(""""c)
                        If w = 0 Then
                            allctrname(p)(f)(c) = langsplit(cts(f)(c))(cc * 2)
                            allctrmv(p)(f)(c) = langsplit(cts(f)(c))(cc * 2 + 1)
                        End If
                    Next c
                Next w

                ' One dictionary per URL column maps each row name to that column's text;
                ' Dictionary.Add throws if a name repeats within one form.
                For d = 0 To languageitemcount - 1
                    url(p)(f)(d) = New Dictionary(Of String, String)
                    For c = 0 To urlcount(f) - 1
                        url(p)(f)(d).Add(langsplit(uts(f)(c))(cc * 2), langsplit(uts(f)(c))(d))
                    Next
                Next
            Next
        Next

        Dim ControlArray As ContextMenuStrip() = {ContextMenuStrip1, ContextMenuStrip2, ContextMenuStrip3, ContextMenuStrip4, ContextMenuStrip5}
        control = vbfunction.specifycontrol(Me, newlb, 0, ControlArray)

        ' Setting "0" raises Label24_TextChanged to apply language 0. Setting "-" afterwards makes
        ' the handler skip and ensures the value read from status.bin is a real change that fires
        ' it again, even when that value is "0".
        Label24.Text = "0"
        readmodule()
        ' readmodule closes the window when the module data could not be read.
        If IsDisposed Then Exit Sub
        Label24.Text = "-"

        'read status.bin
        Dim sr As TextReader = Nothing
        ' Any failure from here on, whether a missing file, a non-numeric line or too few lines,
        ' lands in the Catch and applies defaults.
        Dim status = apfolder & "system (never touch or erase)\status.bin"
        Try
            sr = My.Computer.FileSystem.OpenTextFileReader(status, System.Text.Encoding.Default)
            Dim finfos As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(status)
            ' Files over 50000 bytes are rejected before any line is used.
            If finfos.Length > 50000 Then Throw New myexception
            ' A True result from filecheck aborts to the defaults.
            If vbfunction.filecheck(sr, softname) Then Throw New myexception

            'combobox 
            For j = 0 To cob.Count - 1
                ' The stored number is the last index, not a count: k runs 0 to listitem, so 2
                ' reads three items.
                Dim listitem As Integer = sr.ReadLine
                For k = 0 To listitem
                    cob(j).Items.Add(sr.ReadLine)
                Next
                ' The line is converted implicitly to Integer; non-numeric text throws.
                cob(j).SelectedIndex = sr.ReadLine
            Next
            'dud
            For j = 0 To dud.Count - 1
                dud(j).SelectedIndex = sr.ReadLine
            Next
            'RadioButton
            For j = 0 To rbs.Count - 1
                rbs(j).Checked = sr.ReadLine
            Next
            'Textbox
            For j = 0 To tbs.Count - 1
                tbs(j).Text = vbfunction.changetoeachregion(sr.ReadLine, decdot)
            Next
            'forincrease
            CheckBox1.Checked = sr.ReadLine

            'dgv               
            Dim ntabel As Integer = sr.ReadLine
            ' ntabel rows are added, but ntabel+1 rows are read per column, so the grid must start
            ' with one row. Values are stored column by column for columns 0-8.
            For r = 0 To ntabel - 1
                dgv.Rows.Add()
            Next
            For j = 0 To 8
                For k = 0 To ntabel
                    dgv(j, k).Value = vbfunction.changetoeachregion(sr.ReadLine, decdot)
                Next
            Next

            svfolder = sr.ReadLine
            rstfolder = sr.ReadLine
            ' Assigning the stored language raises Label24_TextChanged and applies it.
            Label24.Text = sr.ReadLine
            Label25.Text = sr.ReadLine

            ' A stored "-" is treated as an invalid file.
            If Label24.Text = "-" Then Throw New myexception
            sr.Close()
        Catch ex As Exception
            If sr IsNot Nothing Then sr.Close()
            ' Resets the language to 0, which fires the handler if the text was still "-".
            Label24.Text = "0"
            Dim listform8 As New Form8
            listform8.ShowDialog()

            'clear combobox and "back to initial"
            Dim rbinit() As Integer = {1, 2, 4, 7, 10, 12}
            For j = 0 To rbinit.Count - 1
                rbs(rbinit(j)).Checked = True
            Next
            allclear()

            'dud set 100%
            Dim dudinit() As Integer = {180, 180, 12, 180}
            For j = 0 To dudinit.Count - 1
                dud(j).SelectedIndex = dudinit(j)
            Next

            'Textbox
            Dim deftext() As String = {"", "", "", "", "1", "10", "50", "200", "", "", "", "", "", "", "", "", "90", "90", "", "", "40", "40", "", ""}
            For j = 0 To tbs.Count - 1
                tbs(j).Text = deftext(j)
            Next

            CheckBox1.Checked = False

            'dgv

            Dim ntabel As Integer = dgv.RowCount
            ' Removes every row but the last, leaving one row whose columns 1-8 are blanked.
            For r = 0 To ntabel - 2
                dgv.Rows.RemoveAt(0)
            Next
            For r = 1 To 8
                dgv(r, 0).Value = ""
            Next
        End Try

        ' Both paths end with cell (1,0) set to "0"; lb2 is drawn over this cell.
        dgv(1, 0).Value = "0"
        fsttag = False
    End Sub

    Private Sub Button24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' sender is used late-bound, so the menu opens at the centre of whichever control raised
        ' the click.
        ContextMenuStrip3.Show(sender, sender.width / 2, sender.height / 2)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        ' The switch happens in Label24_TextChanged, so choosing the language already shown raises
        ' nothing.
        Label24.Text = "0"
    End Sub

    Private Sub JapaneseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JapaneseToolStripMenuItem.Click
        Label24.Text = "1"
    End Sub

    Private Sub Label24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label24.TextChanged
        ' "-" is the startup sentinel that suppresses the language refresh.
        If Label24.Text = "-" Then Exit Sub
        Dim which_lang As Integer = Label24.Text
        vbfunction.languagechange(Me, control, dgv, msg, ctrtext, tips, ToolTip1, which_lang, 0)
        ' lb2 is moved down to 500 when RadioButton10 is checked; otherwise it sits over the first
        ' grid row.
        If RadioButton10.Checked = True Then
            lb2.Top = 500
        Else
            lb2.Top = dgv.ColumnHeadersHeight + 4
        End If

        ' Unchecking and rechecking raises CheckedChanged twice, so whatever the selected option
        ' sets up runs again after the texts change. If neither RadioButton1 nor RadioButton2 is
        ' checked, RadioButton11 ends up checked even if it was not before.
        If RadioButton1.Checked Then
            RadioButton1.Checked = False
            RadioButton1.Checked = True
        ElseIf RadioButton2.Checked = True Then
            RadioButton2.Checked = False
            RadioButton2.Checked = True
        Else
            RadioButton11.Checked = False
            RadioButton11.Checked = True
        End If

        Label25.Text = Label24.Text

        ' Rebuilt after every language change so the data-read messages follow it, in order:
        ' header, blank, not a number, out of range, range.
        dataread_errmsg = {msg(0)("dataread_header"), msg(0)("dataread_isblank"), msg(0)("dataread_notnumber"), msg(0)("dataread_outrange"), msg(0)("dataread_range")}
    End Sub

    Private Sub EnglishToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem1.Click
        Label25.Text = "0"
    End Sub

    Private Sub JapaneseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JapaneseToolStripMenuItem1.Click
        Label25.Text = "1"
    End Sub

    Private Sub ChineseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChineseToolStripMenuItem.Click
        Label25.Text = "2"
    End Sub

    ''' <summary>
    ''' A result with a single element means the module data could not be read, and the form is
    ''' closed. Otherwise, fields 4 through ndatcolumn-3 of each record get the local decimal
    ''' separator, e.g. fields 4-7 when ndatcolumn is 10.
    ''' </summary>
    Private Sub readmodule()
        'read nmodule
        data = vbfunction.decode(dataread.mpara())

        If data.Count = 1 Then
            Close()
        Else
            ntype = data.Count / ndatcolumn
            'change "."into"," by different region		
            For c = 0 To ntype - 1
                For d = 0 To ndatcolumn - 1
                    If 3 < d And d < ndatcolumn - 2 Then
                        If decdot = True Then
                            data(c * ndatcolumn + d) = data(c * ndatcolumn + d).Replace(",", ".")
                        Else
                            data(c * ndatcolumn + d) = data(c * ndatcolumn + d).Replace(".", ",")
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for user choices, not for code that sets SelectedIndex,
    ''' so the clear buttons call conditionlimit themselves.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        conditionlimit()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ComboBox2.SelectionChangeCommitted
        conditionlimit()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ComboBox3.SelectionChangeCommitted
        conditionlimit()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ComboBox4.SelectionChangeCommitted
        conditionlimit()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ComboBox1.SelectedIndex = -1
        conditionlimit()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ComboBox2.SelectedIndex = -1
        conditionlimit()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ComboBox3.SelectedIndex = -1
        conditionlimit()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ComboBox4.SelectedIndex = -1
        conditionlimit()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        allclear()
    End Sub

    ''' <summary>
    ''' Only the first four combo boxes are cleared; cob(4) keeps its selection, and conditionlimit
    ''' runs once after all four are cleared.
    ''' </summary>
    Private Sub allclear()
        For j = 0 To 3
            cob(j).SelectedIndex = -1
        Next
        conditionlimit()
    End Sub

End Class
