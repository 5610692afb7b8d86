' Saves the form's inputs to plain text files and restores them, one value per line. A status file
' is written when the form closes, and dialog-driven handlers write .sv1 heatsink, .sv2 static and
' .sv3 dynamic condition files, reading the first two back. Nothing in a file labels its values,
' so a loader must read lines in exactly the order its saver wrote them. Numbers are written
' through changetonum and restored through changetoeachregion with decdot. The handlers share
' svfolder as the dialog start folder and update it from each chosen path; modrangecap separately
' relabels the modulation-range controls according to RadioButton11.
Imports System.IO
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox

#Region "global variable"
    ''' <summary>
    ''' Grid whose cells are written column by column, both to the status file and to the .sv3 file.
    ''' </summary>
    Dim dgv As DataGridView
    ''' <summary>
    ''' Combo boxes go to the status file with their full item lists, not only the selection.
    ''' </summary>
    Dim cob() As ComboBox
    ''' <summary>
    ''' Up-down controls are saved by selected index; dud(2) goes to the .sv3 file and is skipped in
    ''' the .sv1 format, while the status file holds all of them.
    ''' </summary>
    Dim dud() As DomainUpDown

    ''' <summary>
    ''' Passed to changetoeachregion by the load handlers when stored numbers are turned back into
    ''' text box values.
    ''' </summary>
    Public decdot As Boolean
    ''' <summary>
    ''' Folder of the last chosen .sv* file, kept without a trailing separator; it seeds each file
    ''' dialog and is written to the status file on closing.
    ''' </summary>
    Public svfolder As String
    ''' <summary>
    ''' Here it is only written to the status file, right after svfolder.
    ''' </summary>
    Public rstfolder As String
#End Region

#Region "function"

    ''' <summary>
    ''' In the RadioButton11 mode this shows the second name, an [A] unit and a 0 to 1 range, and it
    ''' makes TextBox14 and TextBox17 read-only with their labels dimmed; otherwise it shows the
    ''' first name and [Arms] and makes the fields editable again.
    ''' </summary>
    Private Sub modrangecap()
        'コレクタ電流、電圧のコントロール上の所を更新
        Dim itr As Integer
        Dim idx As Integer
        ' These fallback names are used when ctrtext(0) is Nothing; otherwise ln is replaced by
        ' the split entry.
        Dim ln() As String = {"Modulation rate", "Duty"}
        'コレクタ電流、電圧のコントロール上の所を更新
        If ctrtext(0) IsNot Nothing Then
            ' Looks for the entry keyed "Modulation rate_Duty"; if none matches, idx stays 0 and
            ' the first entry is split instead.
            For itr = 0 To ctrtext(0).Count - 1
                If allctrtext(0)(0)(0)(itr) = "Modulation rate_Duty" Then
                    idx = itr
                    Exit For
                End If
            Next
            ' Splitting on the underscore gives two names, e.g. "Modulation rate_Duty" becomes
            ' {"Modulation rate", "Duty"}; ln(1) is read below, so the chosen entry needs an
            ' underscore.
            ln = ctrtext(0)(idx).Split("_"c)
        End If


        If RadioButton11.Checked = True Then
            Label33.Text = ln(1)
            Label42.Text = "0 to 1"
            Label40.Text = "[A]"
            ' WhiteSmoke dims the labels of the read-only fields; the other branch restores them
            ' by copying Label40's colour, which neither branch changes.
            Label32.ForeColor = Color.WhiteSmoke
            Label41.ForeColor = Color.WhiteSmoke
            Label29.ForeColor = Color.WhiteSmoke
            Label37.ForeColor = Color.WhiteSmoke
            TextBox14.ReadOnly = True
            TextBox17.ReadOnly = True
        Else
            Label33.Text = ln(0)
            Label40.Text = "[Arms]"
            Label32.ForeColor = Label40.ForeColor
            Label41.ForeColor = Label40.ForeColor
            Label29.ForeColor = Label40.ForeColor
            Label37.ForeColor = Label40.ForeColor
            TextBox14.ReadOnly = False
            TextBox17.ReadOnly = False
            ' Single 1.0 times the Double 1.15 yields a Double, so with RadioButton1 checked the
            ' upper limit reads 1.15, formatted in the current culture; otherwise it reads 1.
            If RadioButton1.Checked = True Then Label42.Text = "0 to " & 1.0! * (1 + 0.15) Else Label42.Text = "0 to 1"
        End If
    End Sub
    ''' <summary>
    ''' Writes the whole form state when the form closes; if the status file cannot be opened, the
    ''' form closes without saving anything.
    ''' </summary>
    Private Sub Form1_Unload(sender As Object, e As EventArgs) Handles Me.FormClosing
        ' Taking Left up to InStrRev keeps the trailing separator, e.g. C:\app\x.exe gives
        ' C:\app\, so the subfolder path can be appended directly.
        Dim exedir As String = Strings.Left(Application.ExecutablePath, InStrRev(Application.ExecutablePath, IO.Path.DirectorySeparatorChar))
        Dim tw As TextWriter
        Try
            ' Append is False, so each close overwrites the previous status file; a reader has to
            ' use the same Encoding.Default.
            tw = My.Computer.FileSystem.OpenTextFileWriter(exedir & "system (never touch or erase)\status.bin", False, Encoding.Default)
        Catch ex As Exception
            Exit Sub
        End Try
        ' Array order is file order, so a reader must use the same sequence; it differs from the
        ' condition files, e.g. TextBox3 and TextBox2 come last here but first and last in .sv1.
        Dim rda(12) As System.Windows.Forms.RadioButton
        rda(0) = RadioButton1
        rda(1) = RadioButton2
        rda(2) = RadioButton3
        rda(3) = RadioButton4
        rda(4) = RadioButton7
        rda(5) = RadioButton8
        rda(6) = RadioButton9
        rda(7) = RadioButton10
        rda(8) = RadioButton11
        rda(9) = RadioButton5
        rda(10) = RadioButton6
        rda(11) = RadioButton12
        rda(12) = RadioButton13
        Dim tba(23) As System.Windows.Forms.TextBox
        tba(0) = TextBox4
        tba(1) = TextBox5
        tba(2) = TextBox6
        tba(3) = TextBox7
        tba(4) = TextBox8
        tba(5) = TextBox9
        tba(6) = TextBox10
        tba(7) = TextBox11
        tba(8) = TextBox14
        tba(9) = TextBox15
        tba(10) = TextBox16
        tba(11) = TextBox17
        tba(12) = TextBox18
        tba(13) = TextBox19
        tba(14) = TextBox20
        tba(15) = TextBox21
        tba(16) = TextBox22
        tba(17) = TextBox23
        tba(18) = TextBox24
        tba(19) = TextBox25
        tba(20) = TextBox26
        tba(21) = TextBox27
        tba(22) = TextBox3
        tba(23) = TextBox2
        ' checkerwrite writes its part, given softname, ahead of every control value.
        Call checkerwrite(tw, softname)
        For i1 As Integer = 0 To cob.Count - 1
            tw.WriteLine(cob(i1).Items.Count - 1)
            For i2 As Integer = 0 To cob(i1).Items.Count - 1
                tw.WriteLine(cob(i1).Items(i2))
            Next
            tw.WriteLine(cob(i1).SelectedIndex)
        Next
        For i1 As Integer = 0 To dud.Count - 1
            tw.WriteLine(dud(i1).SelectedIndex)
        Next
        For i1 As Integer = 0 To rda.Count - 1
            tw.WriteLine(rda(i1).Checked)
        Next
        For i1 As Integer = 0 To tba.Count - 1
            tw.WriteLine(changetonum(tba(i1).Text))
        Next
        tw.WriteLine(CheckBox1.Checked)
        ' rw is one less than the row count, but the inner loop runs 0 To rw, so every row is
        ' written while the stored number is count minus one; e.g. 5 rows store 4, then 5 values
        ' per column. Only the first nine columns are written.
        Dim rw As Integer = dgv.Rows.Count - 1
        tw.WriteLine(CStr(rw))
        For j1 As Integer = 0 To 8
            For j2 As Integer = 0 To rw
                tw.WriteLine(changetonum(dgv.Item(j1, j2).Value))
            Next
        Next
        ' The two folders and the two label texts close the record, so a reader gets them last.
        tw.WriteLine(svfolder)
        tw.WriteLine(rstfolder)
        tw.WriteLine(Label24.Text)
        tw.WriteLine(Label25.Text)
        tw.Close()

    End Sub

    ''' <summary>
    ''' The .sv1 file holds the heatsink condition: up-down indices without index 2, ten text boxes,
    ''' then four radio states. The load handler reads the same order and applies the radio states
    ''' first.
    ''' </summary>
    Private Sub heatsinkcondition_save_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Status 1 in item 0 ends the handler with no action, 2 reports that the path in item 1
        ' could not be opened, and any other value means item 2 holds the open writer.
        Dim cl As ArrayList = filesave("binary(*.sv1)|*.sv1", "", svfolder, softname)
        If cl(0) = 1 Then
            Exit Sub
        Else
            ' The folder is remembered even when the open then fails; the -1 drops the separator,
            ' e.g. C:\data\a.sv1 gives C:\data.
            svfolder = Strings.Left(cl(1), InStrRev(cl(1), IO.Path.DirectorySeparatorChar) - 1)
            If cl(0) = 2 Then
                MsgBox(msg(0)("filesave_error0") & cl(1) & msg(0)("filesave_error1"), MsgBoxStyle.Critical)
                Exit Sub
            End If
            Dim tw As TextWriter = cl(2)
            ' Text box order defines the file layout and must match the array in the load handler.
            Dim tba(9) As System.Windows.Forms.TextBox
            tba(0) = TextBox3
            tba(1) = TextBox4
            tba(2) = TextBox5
            tba(3) = TextBox6
            tba(4) = TextBox7
            tba(5) = TextBox8
            tba(6) = TextBox9
            tba(7) = TextBox10
            tba(8) = TextBox11
            tba(9) = TextBox2

            For i1 As Integer = 0 To dud.Count - 1
                ' dud(2) is left out here because the .sv3 file stores it.
                If i1 <> 2 Then tw.WriteLine(dud(i1).SelectedIndex)
            Next
            For i1 As Integer = 0 To tba.Count - 1
                tw.WriteLine(changetonum(tba(i1).Text))
            Next

            tw.WriteLine(RadioButton5.Checked)
            tw.WriteLine(RadioButton6.Checked)
            tw.WriteLine(RadioButton12.Checked)
            tw.WriteLine(RadioButton13.Checked)
            tw.Close()
        End If
    End Sub

    Private Sub heatsinkcondition_load_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' Status values follow the save dialog's pattern, with 3 as a second failure code that
        ' gets its own message.
        Dim cl As ArrayList = fileload("binary(*.sv1)|*.sv1", "", svfolder, softname)
        Dim msg2 As String
        If cl(0) = 1 Then
            Exit Sub
        Else
            svfolder = Strings.Left(cl(1), InStrRev(cl(1), IO.Path.DirectorySeparatorChar) - 1)
            msg2 = msg(0)("fileload_error0") & cl(1)
            If cl(0) = 2 Then
                MsgBox(msg2 & msg(0)("fileload_error1"), MsgBoxStyle.Critical)
                Exit Sub
            ElseIf cl(0) = 3 Then
                MsgBox(msg2 & msg(0)("fileload_error2"), MsgBoxStyle.Critical)
                Exit Sub
            End If
            Dim tr As TextReader = cl(2)
            Dim tba(9) As System.Windows.Forms.TextBox
            tba(0) = TextBox3
            tba(1) = TextBox4
            tba(2) = TextBox5
            tba(3) = TextBox6
            tba(4) = TextBox7
            tba(5) = TextBox8
            tba(6) = TextBox9
            tba(7) = TextBox10
            tba(8) = TextBox11
            tba(9) = TextBox2
            ' Every line is buffered before any control changes, so the radio states can be
            ' applied first; idx(2) stays Nothing and is never used.
            Dim idx(dud.Count - 1) As String, txt(tba.Count - 1) As String
            For i1 As Integer = 0 To dud.Count - 1
                ' Skipping index 2 keeps the number of lines read equal to the number the save
                ' handler wrote.
                If i1 <> 2 Then idx(i1) = tr.ReadLine
            Next
            For i1 As Integer = 0 To tba.Count - 1
                txt(i1) = tr.ReadLine
            Next
            ' Boolean.ToString writes "True" or "False", which VB converts back to Boolean on
            ' assignment. The radio states go first, as setting them resets the factors, which the
            ' file's factors and values then replace.
            RadioButton5.Checked = tr.ReadLine
            RadioButton6.Checked = tr.ReadLine
            RadioButton12.Checked = tr.ReadLine
            RadioButton13.Checked = tr.ReadLine
            ' The reader is closed before the buffered values are applied, so the controls are
            ' only touched once the file is released.
            tr.Close()
            For i1 As Integer = 0 To dud.Count - 1
                ' CInt needs each stored line to be numeric, as the save handler writes it.
                If i1 <> 2 Then dud(i1).SelectedIndex = CInt(idx(i1))
            Next
            For i1 As Integer = 0 To tba.Count - 1
                tba(i1).Text = changetoeachregion(txt(i1), decdot)
            Next
        End If
    End Sub

    Private Sub static_load_save_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Writes the .sv2 static condition as five radio states, nine text box values, then
        ' CheckBox1, one per line.
        Dim cl As ArrayList = filesave("binary(*.sv2)|*.sv2", "", svfolder, softname)
        If cl(0) = 1 Then
            Exit Sub
        Else
            svfolder = Strings.Left(cl(1), InStrRev(cl(1), IO.Path.DirectorySeparatorChar) - 1)
            If cl(0) = 2 Then
                MsgBox(msg(0)("filesave_error0") & cl(1) & msg(0)("filesave_error1"), MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim tw As TextWriter = cl(2)
            ' RadioButton11 is stored last among the radios; modrangecap reads its state to switch
            ' the range labels.
            Dim rba(4) As System.Windows.Forms.RadioButton
            rba(0) = RadioButton1
            rba(1) = RadioButton2
            rba(2) = RadioButton3
            rba(3) = RadioButton4
            rba(4) = RadioButton11

            Dim tba(8) As System.Windows.Forms.TextBox
            tba(0) = TextBox14
            tba(1) = TextBox15
            tba(2) = TextBox16
            tba(3) = TextBox17
            tba(4) = TextBox18
            tba(5) = TextBox19
            tba(6) = TextBox20
            tba(7) = TextBox21
            tba(8) = TextBox26

            For i1 As Integer = 0 To rba.Count - 1
                tw.WriteLine(rba(i1).Checked)
            Next
            For i1 As Integer = 0 To tba.Count - 1
                tw.WriteLine(changetonum(tba(i1).Text))
            Next

            tw.WriteLine(CheckBox1.Checked)
            tw.Close()
        End If
    End Sub

    Private Sub static_load_load_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' Unlike the .sv1 load, each value is applied to its control as soon as its line is read,
        ' in the saved order, and the reader is closed only afterwards.
        Dim cl As ArrayList = fileload("binary(*.sv2)|*.sv2", "", svfolder, softname)
        Dim msg2 As String
        If cl(0) = 1 Then
            Exit Sub
        Else
            svfolder = Strings.Left(cl(1), InStrRev(cl(1), IO.Path.DirectorySeparatorChar) - 1)
            msg2 = msg(0)("fileload_error0") & cl(1)
            If cl(0) = 2 Then
                MsgBox(msg2 & msg(0)("fileload_error1"), MsgBoxStyle.Critical)
                Exit Sub
            ElseIf cl(0) = 3 Then
                MsgBox(msg2 & msg(0)("fileload_error2"), MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim tr As TextReader = cl(2)
            Dim rba(4) As System.Windows.Forms.RadioButton
            rba(0) = RadioButton1
            rba(1) = RadioButton2
            rba(2) = RadioButton3
            rba(3) = RadioButton4
            rba(4) = RadioButton11

            Dim tba(8) As System.Windows.Forms.TextBox
            tba(0) = TextBox14
            tba(1) = TextBox15
            tba(2) = TextBox16
            tba(3) = TextBox17
            tba(4) = TextBox18
            tba(5) = TextBox19
            tba(6) = TextBox20
            tba(7) = TextBox21
            tba(8) = TextBox26

            For i1 As Integer = 0 To rba.Count - 1
                ' Each line is the "True" or "False" text the save handler wrote, which VB
                ' converts to Boolean on assignment.
                rba(i1).Checked = tr.ReadLine
            Next
            For i1 As Integer = 0 To tba.Count - 1
                tba(i1).Text = changetoeachregion(tr.ReadLine, decdot)
            Next
            CheckBox1.Checked = tr.ReadLine
            tr.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes the .sv3 dynamic condition as four radio states, four text box values, the index of
    ''' dud(2), then the grid.
    ''' </summary>
    Private Sub dynamic_load_condition_save_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim cl As ArrayList = filesave("binary(*.sv3)|*.sv3", "", svfolder, softname)
        If cl(0) = 1 Then
            Exit Sub
        Else
            svfolder = Strings.Left(cl(1), InStrRev(cl(1), IO.Path.DirectorySeparatorChar) - 1)
            If cl(0) = 2 Then
                MsgBox(msg(0)("filesave_error0") & cl(1) & msg(0)("filesave_error1"), MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim tw As TextWriter = cl(2)
            Dim rba(3) As System.Windows.Forms.RadioButton
            rba(0) = RadioButton7
            rba(1) = RadioButton8
            rba(2) = RadioButton9
            rba(3) = RadioButton10

            Dim tba(3) As System.Windows.Forms.TextBox
            tba(0) = TextBox23
            tba(1) = TextBox24
            tba(2) = TextBox25
            tba(3) = TextBox27

            For i1 As Integer = 0 To rba.Count - 1
                tw.WriteLine(rba(i1).Checked)
            Next
            For i1 As Integer = 0 To tba.Count - 1
                tw.WriteLine(changetonum(tba(i1).Text))
            Next

            tw.WriteLine(dud(2).SelectedIndex)
            ' Unlike the status file, the stored count is RowCount itself with the loop stopping
            ' at rw - 1, and every column is written rather than nine; e.g. 3 columns and 2 rows
            ' give 2, then cells (0,0), (0,1), (1,0), (1,1), (2,0), (2,1).
            Dim rw As Integer = dgv.RowCount
            tw.WriteLine(CStr(rw))
            For j1 As Integer = 0 To dgv.ColumnCount - 1
                For j2 As Integer = 0 To rw - 1
                    tw.WriteLine(changetonum(dgv.Item(j1, j2).Value))
                Next
            Next
            tw.Close()
        End If
    End Sub
#End Region


End Class
