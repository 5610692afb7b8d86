' Builds the result window for one power-module loss and temperature calculation when the form
' loads. The Load handler sizes the window, applies language and unit texts, and copies the
' selected module's data row from Form1. It then reads inputs in one of three modes chosen by
' caltag: 0 for a single operating point, 2 for a 51-point sweep of one blank input, and 1 for a
' time profile read from Form1's grid. Losses come from Losscalculation for rows with modarm above
' 1.1 and from dcloss otherwise, and temperatures come from passing losses through fft, losstotemp
' and rfft for each thermal network. The results are stored in the *dat arrays, thinned to
' nsampgraph points for graphparameterset, and written to the result text boxes and the header
' string.
Imports System.Math

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole calculation runs synchronously inside Load. Every rejected input shows a message
    ''' box, calls Close and exits, so each later step can rely on all earlier arrays being filled.
    ''' Arrays such as fo, fc, ic, tigbt and the *dat copies are not declared here, so they live
    ''' outside this method and remain set after Load returns.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i, j, k, n, l, l2, nc As Integer
        Dim counter, datcounter As Integer
        Dim langindex, formno As Integer
        Dim readcode As Integer
        Dim tmpvalue As Double
        Dim grid As DataGridView
        Dim pw, ph As Double

        Dim screenheight As Integer '画面の解像度
        Dim screenwidth As Integer
        Dim dw, dh As Integer

        Dim ncalc, nrow As Integer
        Dim emptyrow As Integer
        Dim sw As Integer
        Dim tmp0, tmp1, itemname, errormsg, itemtext As String
        Dim datboxes() As TextBox
        Dim datlabels() As Label
        Dim datdefault(), datmin() As Double
        Dim upperlimit, lowerlimit As Double

        Dim ivi(), ivd(), eon(), eoff(), err(), ergon(), ergoff(), ergrr() As Double
        Dim finrth(), fintth(), caserth(), casetth(), igbtrth(), igbttth(), fwdrth(), fwdtth() As Double
        Dim ripple0() As Double
        Dim caserthsum, finrthsum, igbtrthsum, fwdrthsum, vccstd, rgstdon, rgstdoff As Double
        Dim ipm, sweep As Boolean

        Dim src()(), dst()(), results()(), rowdata()() As Double
        Dim lossres()(), tempres()(), ripple()(), weights()(), tconst()() As Double
        Dim dcres() As Double
        Dim ta12(), ta22(), ta13(), ta23(), ta32() As Double
        Dim caseloss(), fwdcaseloss(), finloss() As Double
        Dim otherigbtloss(), otherfwdloss() As Double
        Dim aux1(), aux2(), aux3(), aux4(), aux5() As Double
        Dim igbtloss0, fwdloss0, caseloss0, fwdcaseloss0, finloss0 As Double

        Dim tperiod As Double
        Dim nac, ndc, nacdone, ndcdone, speedratio, slownum As Integer
        Dim fftcost, lasttime, esttime, totaltime, restcount As Double
        Dim asked As Byte
        Dim nsamp21c As Integer
        Dim cycigbt(), cycfwd(), cyccase(), cycfin(), aveval() As Double
        Dim kp As Integer
        Dim nfine, ratio, stepnum As Integer

        Dim itemlabels() As Label
        Dim resultboxes() As TextBox
        Dim resvalue() As Double
        Dim fval As Double
        Dim digits As Integer

        ' Uses the primary screen's working area, which excludes the taskbar, as the basis for the
        ' window size.
        screenwidth = Screen.PrimaryScreen.WorkingArea.Width
        screenheight = Screen.PrimaryScreen.WorkingArea.Height

        ' Above 800 pixels only 90% of the extra width is used, capped at 998. Example: 1920 gives
        ' CInt(1120 * 0.9) + 800 = 1808, and Min then gives 998.
        If screenwidth > 800 Then
            screenwidth = CInt((screenwidth - 800) * 0.9) + 800
            screenwidth = Min(998, screenwidth)
        End If

        ' Height follows the same rule with base 566 and cap 780. Example: 1040 gives CInt(474 *
        ' 0.9) + 566 = 993, and Min then gives 780.
        If screenheight > 566 Then
            screenheight = CInt((screenheight - 566) * 0.9) + 566
            screenheight = Min(780, screenheight)
        End If

        ' dw and dh are the plot size: the smaller of the room left beside a 474 by 340 panel and
        ' half the room after 38 by 60 margins. Example: width 998 gives Min(524, 480) = 480, and
        ' height 780 gives Min(440, 360) = 360.
        dw = Min(screenwidth - 474, CInt((screenwidth - 38) / 2))
        dh = Min(screenheight - 340, CInt((screenheight - 60) / 2))
        ' Forces a 4:3 ratio by shrinking whichever side is too large. With dw 480 and dh 360, 480
        ' * 0.75 = 360 is not greater than 360, so dh is recomputed as 360 and both values stay as
        ' they are.
        If (dw * 0.75 > dh) Then
            dw = dh / 0.75
        Else
            dh = dw * 0.75
        End If

        ' The form is made large enough for both layouts, plot beside the panel or two plots
        ' across, by taking the larger of each pair. Example: Max(954, 998) = 998 wide and
        ' Max(700, 780) = 780 high.
        Size = New System.Drawing.Size(Max(dw + 474, dw * 2 + 38), Max(dh + 340, dh * 2 + 60))

        ' Label24 on Form1 holds the language index as text, and the assignment converts it
        ' implicitly to Integer.
        langindex = Form1.Label24.Text

        formno = 1
        Dim menus() As ContextMenuStrip = {ContextMenuStrip1, ContextMenuStrip2, ContextMenuStrip3}
        grid = Form1.DataGridView1

        ' The control list from specifycontrol is passed to languagechange together with the form
        ' number 1 and the language index to set this form's texts and tooltips.
        control = specifycontrol(Me, newlb, formno, menus)
        languagechange(Me, control, grid, msg, ctrtext, tips, ToolTip1, langindex, formno)

        Dim unitlabels() As Label = {Label3, Label5}
        For Each lb As Label In unitlabels
            pw = lb.Width
            ph = lb.Height
            ' Each unit label holds two variants separated by "_". RadioButton11 on Form1 selects
            ' the second one and otherwise the first. The label is then moved by half of its size
            ' change so that it stays centred on its old position.
            lb.Text = lb.Text.Split(New Char() {"_"c})(IIf(Form1.RadioButton11.Checked, 1, 0))
            lb.Left += (pw - lb.Width) / 2
            lb.Top += (ph - lb.Height) / 2
        Next

        ' Only controls inside a GroupBox, including nested ones returned by GetAllControls, get
        ' ContextMenuStrip3. Late binding on Object lets the ContextMenuStrip property be set
        ' without a cast.
        For Each ctr As Object In Me.Controls
            If TypeName(ctr).Contains("GroupBox") Then
                For Each ctl As Object In GetAllControls(ctr)
                    ctl.ContextMenuStrip = ContextMenuStrip3
                Next
            End If
        Next

        ' This copies the selected module's ndatcolumn values, starting at index0. Later code
        ' reads fixed positions: data(0) is the module name, data(6) sets vccstd, and
        ' IsNumeric(data(7)) decides whether rgon and rgoff are used.
        For k = 0 To Form1.ndatcolumn - 1
            data(k) = Form1.data(Form1.index0 + k)
        Next

        ' The window title is the module name from data(0) followed by softname.
        Text = data(0) & "   " & Form1.softname

        '区間の選択(計算最大点)
        ncalc = 51
        ' caltag 0 computes a single point. caltag 2 uses all 51 points, and caltag 1 ignores
        ' ncalc because its sample count comes from the grid and nsamp.
        If caltag = 0 Then
            ncalc = 1
        End If

        ' These fixed sizes match the data offsets used below: seven points each for ivi and ivd,
        ' three coefficients for each energy array, four terms for each thermal network, and
        ' eighteen ripple starting values.
        ReDim ivi(6), ivd(6)
        ReDim eon(2), eoff(2), err(2), ergon(2), ergoff(2), ergrr(2)
        ReDim finrth(3), fintth(3), caserth(3), casetth(3), igbtrth(3), igbttth(3), fwdrth(3), fwdtth(3)
        ReDim ripple0(17)

        ' caltag 0 and 2 read one operating point from Form1's text boxes. caltag 1 reads the time
        ' profile from the grid in the Else branch.
        If caltag <> 1 Then
            ReDim fo(ncalc - 1), fc(ncalc - 1), ic(ncalc - 1), pf(ncalc - 1), modr(ncalc - 1), vcc(ncalc - 1), modarm(ncalc - 1), rgon(ncalc - 1), rgoff(ncalc - 1)

            ' calhsink decides whether temperatures are built up from ta0 through the fin and case
            ' networks. When it is false, a fixed case temperature tc0 read from TextBox22 is used
            ' instead.
            calhsink = Form1.RadioButton3.Checked
            If (calhsink = False) Then
                tc0 = Form1.TextBox22.Text
            End If

            ' modarm(0) holds a mode code: 2 or 3 from RadioButton1, overridden to 1 when
            ' RadioButton11 is checked. Later code treats modarm not above 1.1 as the DC path that
            ' calls dcloss.
            If Form1.RadioButton1.Checked Then
                modarm(0) = 2
            Else
                modarm(0) = 3
            End If
            If Form1.RadioButton11.Checked Then
                modarm(0) = 1
            End If

            'データの読み込み
            src = {fo, fc, ic, pf, modr, vcc, rgon, rgoff}
            With Form1
                ' The box, label and src orders line up as fo, fc, ic, pf, modr, vcc, rgon, rgoff,
                ' so one counter indexes all three.
                datboxes = {.TextBox14, .TextBox15, .TextBox16, .TextBox17, .TextBox18,
                            .TextBox19, .TextBox20, .TextBox21}
                datlabels = {.Label29, .Label30, .Label31, .Label32, .Label33, .Label34, .Label35, .Label36}
            End With
            ' datmin and datdefault are the lower and upper limits handed to dataread, and they
            ' appear as "min - max" in error messages. ic is capped by the smaller of data(9) and
            ' data(64), vcc must lie between 0.25 and 1.6 times data(6), and rgon and rgoff must
            ' lie between data(11) and data(10).
            datdefault = New Double() {5000, 50, Min(CDbl(data(9)), CDbl(data(64))), 1, 0, CDbl(data(6)) * 1.6, CDbl(data(10)), CDbl(data(10))}
            datmin = New Double() {0, 0.5, 0, -1, 0, CDbl(data(6)) * 0.25, CDbl(data(11)), CDbl(data(11))}
            ' fo and fc bound each other. A positive fc box caps fo at fc times fcmag, and a
            ' positive fo box raises fc's minimum to fo divided by fcmag. Non-numeric or
            ' non-positive text leaves the fixed limits.
            If IsNumeric(datboxes(1).Text) AndAlso CType(datboxes(1).Text, Double) > 0 Then
                datdefault(0) = CType(datboxes(1).Text, Double) * fcmag
            End If
            If IsNumeric(datboxes(0).Text) AndAlso CType(datboxes(0).Text, Double) > 0 Then
                datmin(1) = CType(datboxes(0).Text, Double) / fcmag
            End If
            ' In mode 1 the current limit is raised by sqrt(2). Example: a limit of 100 becomes
            ' about 141.4.
            If modarm(0) = 1 Then
                datdefault(2) *= Sqrt(2)
            End If
            ' modr is capped at 1 in modes 1 and 3 and at 1.155 in mode 2, with 0 as the minimum
            ' in both cases.
            If modarm(0) = 1 Or modarm(0) = 3 Then
                datdefault(4) = 1
                datmin(4) = 0
            Else
                datdefault(4) = 1.155
                datmin(4) = 0
            End If

            For counter = 0 To 7
                tmp0 = datboxes(counter).Text
                itemname = datlabels(counter).Text
                ' Mode codes are whole numbers, so modarm(0) < 1.1 selects mode 1. In that mode fo
                ' and pf are stored as 0 without reading their boxes.
                If (counter = 0 Or counter = 3) And modarm(0) < 1.1 Then
                    tmp1 = 0 'fo,pf=0Hzの場合，データ読込みを行わない
                ElseIf Not IsNumeric(data(7)) And counter > 5 Then
                    tmp1 = 1
                Else
                    ' dataread returns 0 for accepted text. Any other code indexes dataread_errmsg
                    ' to build the message, and only code 3 can be accepted by the user below.
                    readcode = vbfunction.dataread(tmp0, datmin(counter), datdefault(counter), 0)
                    ' In a sweep the first blank field (readcode 1) becomes the swept variable
                    ' and holds 0 for now. Later blanks still raise the error. This relies on
                    ' blanknum being -1 on entry.
                    If readcode = 1 And blanknum = -1 And caltag = 2 Then
                        blanknum = counter
                        tmp1 = 0
                    Else
                        If readcode <> 0 Then
                            errormsg = dataread_errmsg(0) + itemname + dataread_errmsg(readcode) + dataread_errmsg(4) +
                                CStr(datmin(counter)) + "  -  " + CStr(datdefault(counter))
                            If counter = 0 Then
                                ' An error on fo gets the fo_fc note appended, because fo's upper
                                ' limit was derived from fc.
                                errormsg += msg(0)("fo_fc")
                            End If

                            ' The offending box is focused and selected before the message so the
                            ' user can correct it after this form closes.
                            datboxes(counter).Focus()
                            datboxes(counter).SelectAll()
                            ' Only readcode 3 can be overridden, and only when confidential is
                            ' not 1. The entered value is then kept.
                            If Form1.confidential = 1 Or readcode <> 3 Then
                                MsgBox(errormsg, MsgBoxStyle.Critical)
                                Close()
                                Exit Sub
                            ElseIf MsgBox(errormsg + msg(1)("keepongoing"), MsgBoxStyle.YesNo) <> vbYes Then
                                Close()
                                Exit Sub
                            End If
                            tmp1 = CDbl(tmp0)
                        Else
                            tmp1 = CDbl(tmp0)
                        End If
                    End If
                End If

                ' src holds references to the field arrays created just above, so writing
                ' src(counter)(0) fills fo(0), fc(0) and so on directly.
                src(counter)(0) = tmp1

                ' fc is entered in thousands and stored multiplied by 1000. Every later use of
                ' fc(0) sees the scaled value.
                If counter = 1 Then
                    src(counter)(0) *= 1000
                End If

            Next
            ' A sweep needs exactly one blank field as its variable. With none, there is nothing
            ' to vary and the form closes.
            If caltag = 2 And blanknum = -1 Then
                MsgBox(Form1.msg(0)("dataread_header") + msg(0)("input_blank"), MsgBoxStyle.Critical)
                Close()
                Exit Sub
            End If
        Else

            '空白のセルを詰める
            i = 0
            ' Removes grid rows whose columns 1 to 8 are all empty. The last row (RowCount - 1) is
            ' never tested or read. After RemoveAt, i steps back so the row that moved up into
            ' position i is checked too.
            Do Until i = grid.RowCount - 1
                emptyrow = 1
                For j = 1 To 8
                    ' An empty cell holds Nothing, which VB string comparison treats as equal to
                    ' "", so such cells count as blank.
                    If grid(j, i).Value <> "" Then
                        emptyrow = 0
                    End If
                Next
                If emptyrow = 1 Then
                    grid.Rows.RemoveAt(i)
                    i -= 1
                End If
                i += 1
            Loop

            nrow = grid.RowCount - 1
            ' Interpolating over time needs at least two rows, a start and an end.
            If nrow < 2 Then
                MsgBox(Form1.msg(0)("dataread_header") + msg(0)("morethan2"), MsgBoxStyle.Critical)
                Close()
                Exit Sub
            End If

            ReDim time(nrow - 1), fo(nrow - 1), fc(nrow - 1), ic(nrow - 1), pf(nrow - 1), modr(nrow - 1), vcc(nrow - 1), modarm(nrow - 1), rgon(nrow - 1), rgoff(nrow - 1)

            'データの読み込み
            calhsink = Form1.RadioButton7.Checked
            If (calhsink = False) Then
                tc0 = Form1.TextBox23.Text
            End If

            ' Clearing onlyavetemp makes the per-sample ripple calculation run below.
            onlyavetemp = False

            ' cyclic selects whether the profile is treated as repeating. When it is false, each
            ' filtered result also passes through expdecrease.
            cyclic = Form1.RadioButton10.Checked
            ' rowdata(j) receives grid column j + 1 for j from 0 to 7, in the order time, fo, fc,
            ' ic, pf, modr, vcc, modarm. Entries 8 and 9 (rgon, rgoff) come from text boxes.
            rowdata = {time, fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}
            ' Per-column limits: time has no practical cap, and modarm must lie between 1 and 3.
            ' The ic, vcc and gate-resistance limits follow the same module data as the
            ' single-point case.
            datdefault = New Double() {1.0E+100, 5000, 50, Min(CDbl(data(9)), CDbl(data(64))), 1, 1, CDbl(data(6)) * 1.6, 3, CDbl(data(10)), CDbl(data(10))}
            datmin = New Double() {0, 0, 0.5, 0, -1, 0, CDbl(data(6)) * 0.25, 1, CDbl(data(11)), CDbl(data(11))}

            ' Headers 0 to 7 come from grid columns 1 to 8, and headers 8 and 9 from Form1's rgon
            ' and rgoff labels. They name the field in error messages.
            Dim headers(9) As String

            For datcounter = 0 To 7
                headers(datcounter) = Form1.DataGridView1.Columns(datcounter + 1).HeaderText
            Next

            headers(8) = Form1.Label74.Text
            headers(9) = Form1.Label76.Text

            datboxes = {Form1.TextBox24, Form1.TextBox25}

            For datcounter = 0 To nrow - 1
                ' Time may not decrease. Each row's lower limit is the previous row's time, and a
                ' readcode 3 on time adds the time_reverse note.
                If datcounter <> 0 Then
                    datmin(0) = rowdata(0)(datcounter - 1)
                End If

                ' fo and fc limit each other row by row, as in the single-point case, using this
                ' row's grid cells.
                If IsNumeric(grid(3, datcounter).Value) Then
                    datdefault(1) = CDbl(grid(3, datcounter).Value) * fcmag
                End If
                If IsNumeric(grid(2, datcounter).Value) Then
                    datmin(2) = CDbl(grid(2, datcounter).Value) / fcmag
                End If

                ' Each row starts from the plain modr and current limits.
                datdefault(5) = 1
                datdefault(3) = Min(CDbl(data(9)), CDbl(data(64)))
                ' The mode-2 modr limit of 1.155 and the mode-1 sqrt(2) current limit apply only
                ' when this row and the previous one both have that mode. The first row only needs
                ' its own mode.
                If (IsNumeric(grid(8, datcounter).Value) AndAlso CDbl(grid(8, datcounter).Value) = 2) And
                    (datcounter = 0 OrElse (IsNumeric(grid(8, datcounter - 1).Value) AndAlso CDbl(grid(8, datcounter - 1).Value) = 2)) Then
                    datdefault(5) = 1.155
                End If
                If (IsNumeric(grid(8, datcounter).Value) AndAlso CDbl(grid(8, datcounter).Value) = 1) And
                    (datcounter = 0 OrElse (IsNumeric(grid(8, datcounter - 1).Value) AndAlso CDbl(grid(8, datcounter - 1).Value) = 1)) Then
                    datdefault(3) *= Sqrt(2)
                End If

                For j = 0 To 7
                    itemname = headers(j) + ";  #" + CStr(datcounter + 1)
                    ' fo (j = 1) and pf (j = 4) are forced to 0 when both this row and the
                    ' previous row are mode 1. The last row only checks the previous row, and the
                    ' first row only checks itself.
                    If (j = 1 Or j = 4) And (datcounter = nrow - 1 OrElse (IsNumeric(grid(8, datcounter).Value) AndAlso CInt(grid(8, datcounter).Value) < 1.1)) And
                        (datcounter = 0 OrElse (IsNumeric(grid(8, datcounter - 1).Value) AndAlso CInt(grid(8, datcounter - 1).Value) < 1.1)) Then
                        tmp0 = "0"
                    ElseIf datcounter = nrow - 1 And j = 7 Then
                        tmp0 = 1
                    Else
                        tmp0 = grid(j + 1, datcounter).Value
                        readcode = vbfunction.dataread(tmp0, datmin(j), datdefault(j), 0)
                        If readcode <> 0 Then
                            errormsg = dataread_errmsg(0) + itemname + dataread_errmsg(readcode) + dataread_errmsg(4) +
                                CStr(datmin(j)) + "  -  " + CStr(datdefault(j))
                            If j = 1 Then
                                errormsg += msg(0)("fo_fc")
                            ElseIf j = 0 And readcode = 3 Then
                                errormsg += msg(0)("time_reverse")
                            End If
                            grid.Focus()
                            grid.CurrentCell = grid(j + 1, datcounter)

                            If Form1.confidential = 1 Or readcode <> 3 Then
                                MsgBox(errormsg, MsgBoxStyle.Critical)
                                Close()
                                Exit Sub
                            ElseIf MsgBox(errormsg + msg(1)("keepongoing"), MsgBoxStyle.YesNo) <> vbYes Then
                                Close()
                                Exit Sub
                            End If
                            tmp1 = CDbl(tmp0)
                        Else
                            tmp1 = CDbl(tmp0)
                        End If
                    End If

                    rowdata(j)(datcounter) = tmp0

                    ' fc is stored multiplied by 1000, as in the single-point path.
                    If j = 2 Then
                        rowdata(j)(datcounter) *= 1000
                    End If

                    ' The mode column accepts only the codes 1, 2 or 3. Any other value that
                    ' passed the range check closes the form.
                    If j = 7 Then
                        If rowdata(j)(datcounter) <> 1 And
                            rowdata(j)(datcounter) <> 2 And
                            rowdata(j)(datcounter) <> 3 Then

                            grid.Focus()
                            grid.CurrentCell = grid(j + 1, datcounter)

                            MsgBox(Form1.msg(0)("dataread_header") + itemname + msg(0)("1or2or3"), MsgBoxStyle.Critical)
                            Close()
                            Exit Sub
                        End If
                    End If

                Next
            Next
            ' The last row's time becomes the profile period tperiod, so it must be greater than
            ' 0.
            If rowdata(0)(nrow - 1) = 0 Then
                grid.Focus()
                grid.CurrentCell = grid(1, nrow - 1)

                MsgBox(Form1.msg(0)("dataread_header") + msg(0)("larger_0"), MsgBoxStyle.Critical)
                Close()
                Exit Sub
            End If

            ' rgon and rgoff are read once from TextBox24 and TextBox25 and copied into every row.
            ' Without numeric data(7) they are 1 for all rows.
            For j = 0 To 1

                If IsNumeric(data(7)) Then
                    tmp0 = datboxes(j).Text
                    itemname = headers(j + 8)
                    readcode = vbfunction.dataread(tmp0, datmin(j + 8), datdefault(j + 8), 0)

                    If readcode <> 0 Then
                        errormsg = dataread_errmsg(0) + itemname + dataread_errmsg(readcode) + dataread_errmsg(4) +
                            CStr(datmin(j + 8)) + "  -  " + CStr(datdefault(j + 8))

                        datboxes(j).Focus()
                        datboxes(j).SelectAll()
                        If Form1.confidential = 1 Or readcode <> 3 Then
                            MsgBox(errormsg, MsgBoxStyle.Critical)
                            Close()
                            Exit Sub
                        ElseIf MsgBox(errormsg + msg(1)("keepongoing"), MsgBoxStyle.YesNo) <> vbYes Then
                            Close()
                            Exit Sub
                        End If

                        tmp1 = CDbl(tmp0)
                    Else
                        tmp1 = CDbl(tmp0)
                    End If
                Else
                    tmp1 = 1
                End If

                For counter = 0 To nrow - 1
                    rowdata(j + 8)(counter) = tmp1
                Next
            Next

        End If

        With Form1
            ' Parameters 0-3 go to finrth, 4-7 to fintth, 8 to ta0 and 9 to caserthsum. Profile
            ' mode reads ta0 from TextBox27.
            datboxes = {.TextBox4, .TextBox5, .TextBox6, .TextBox7, .TextBox8, .TextBox9, .TextBox10, .TextBox11, .TextBox26, .TextBox2}
            datlabels = {.Label13, .Label14, .Label15, .Label16, .Label17, .Label18, .Label19, .Label20, .Label54, .Label3}
        End With
        If caltag = 1 Then
            datboxes(8) = Form1.TextBox27
        End If

        '計算パラメーターの読み込み
        For i = 0 To datboxes.Count - 1
            ' finrth and caserthsum may be negative, fintth must be 0 or more, and ta0 starts at
            ' -274.
            If i < 4 Or i = 9 Then
                upperlimit = 1000
                lowerlimit = -1000
            ElseIf i < 8 Then
                upperlimit = 1000
                lowerlimit = 0
            Else
                upperlimit = 1000
                lowerlimit = -274
            End If
            tmp0 = datboxes(i).Text

            itemname = datlabels(i).Text
            readcode = vbfunction.dataread(tmp0, lowerlimit, upperlimit, 0)
            If readcode <> 0 Then

                errormsg = dataread_errmsg(0) + itemname + dataread_errmsg(readcode) + dataread_errmsg(4) +
                    CStr(lowerlimit) + "  -  " + CStr(upperlimit)

                ' Parameter errors switch Form1 to TabPage3 so the box can be focused. Unlike the
                ' operating inputs, no readcode here can be accepted by the user.
                Form1.TabControl1.SelectedTab = Form1.TabPage3
                datboxes(i).Focus()
                datboxes(i).SelectAll()

                MsgBox(errormsg, MsgBoxStyle.Critical)
                Close()
                Exit Sub
            Else
                If i < 4 Then
                    finrth(i) = CDbl(tmp0)
                ElseIf i < 8 Then
                    fintth(i - 4) = CDbl(tmp0)
                ElseIf i = 8 Then
                    ta0 = CDbl(tmp0)
                Else
                    caserthsum = CDbl(tmp0)
                End If
            End If
        Next

        ' finrthsum totals the four fin terms. It is used for DC rises, for the starting values
        ' handed to expdecrease, and as the divisor for the fin weights.
        finrthsum = finrth(0) + finrth(1) + finrth(2) + finrth(3)

        ' Fixed offsets in data: ivi at 12 to 18, ivd at 19 to 25, eon at 26 to 28, eoff at 29 to
        ' 31, and err at 32 to 34.
        For i = 0 To 6
            ivi(i) = CDbl(data(12 + i))
            ivd(i) = CDbl(data(19 + i))
        Next

        For i = 0 To 2
            eon(i) = CDbl(data(26 + i))
            eoff(i) = CDbl(data(29 + i))
            err(i) = CDbl(data(32 + i))
        Next

        ' ergon, ergoff and ergrr come from offsets 35 to 37, 38 to 40 and 41 to 43.
        For i = 0 To 2
            ergon(i) = CDbl(data(35 + i))
            ergoff(i) = CDbl(data(38 + i))
            ergrr(i) = CDbl(data(41 + i))
        Next

        For i = 0 To 3
            ' igbttth comes from data(45) to data(48) and fwdtth from data(54) to data(57).
            ' casetth shifts every IGBT term by the same amount.
            igbttth(i) = CDbl(data(45 + i))
            fwdtth(i) = CDbl(data(54 + i))
            ' Example: caserthsum equal to data(62) adds 0.00655 to each term, and twice data(62)
            ' adds 0.0262.
            casetth(i) = igbttth(i) + 0.00655 * (caserthsum / CDbl(data(62))) ^ 2
        Next

        ' Both sums start at 0 and are rebuilt from the scaled terms. A total of 0 makes the
        ' caserth split and the weights below divide by zero.
        igbtrthsum = 0
        fwdrthsum = 0
        For i = 0 To 3
            ' igbtrth scales data(44) by data(49) to data(52), and igbtrthsum is their total.
            igbtrth(i) = CDbl(data(44)) * CDbl(data(49 + i))
            ' fwdrth scales data(53) by data(58) to data(61) in the same way that igbtrth is
            ' built.
            fwdrth(i) = CDbl(data(53)) * CDbl(data(58 + i))
            igbtrthsum += igbtrth(i)
            fwdrthsum += fwdrth(i)
        Next

        For i = 0 To 3
            ' caserth splits caserthsum in the proportions of igbtrth, so the four terms sum to
            ' caserthsum. Example: igbtrth = 0.1, 0.2, 0.3, 0.4 (igbtrthsum 1.0) with caserthsum =
            ' 0.5 gives 0.05, 0.1, 0.15, 0.2.
            caserth(i) = caserthsum * igbtrth(i) / igbtrthsum
        Next

        ' vccstd and the rgstd values are the reference conditions handed to Losscalculation and
        ' dcloss with every point.
        vccstd = CDbl(data(6))
        ' A numeric data(7) supplies rgstdon and rgstdoff (data(8)) and clears ipm. Otherwise
        ' ipm is set and both values are 1.
        If IsNumeric(data(7)) Then
            ipm = False
            rgstdon = CDbl(data(7))
            rgstdoff = CDbl(data(8))
        Else
            ipm = True
            rgstdon = 1
            rgstdoff = 1
        End If

        ' Branch for a single point or a sweep. Both fill results and the temperature arrays from
        ' at most ncalc operating points.
        If caltag <> 1 Then
            ' Rows 0 to 6 of results hold the seven loss values, and rows 7 to 18 hold min,
            ' average and max of tigbt, tfwd, tcase and tfin. Each row has one column per
            ' calculation point.
            ReDim results(18) ' 各素子損失の計算用配列変数
            For j = 0 To 18
                ReDim results(j)(ncalc - 1)
            Next

            If caltag = 2 Then
                ' modarm is added as entry 8 so it is copied across all 51 points like the other
                ' constant fields.
                src = {fo, fc, ic, pf, modr, vcc, rgon, rgoff, modarm}
                ' When fo is swept, it runs from 0.000001 up to fc(0)/10. fc(0) is already in its
                ' multiplied-by-1000 form here.
                If blanknum = 0 Then
                    datdefault(0) = fc(0) / 10
                    datmin(0) = 0.000001
                End If
                ' When fc is swept, its lower end becomes fo(0)/100, and its upper end stays at
                ' datdefault(1).
                If blanknum = 1 Then
                    datmin(1) = fo(0) / 100
                End If

                sweep = False

                ' A blank rgon or rgoff may sweep both resistances together. Answering No sweeps
                ' only the blank one.
                If blanknum = 6 Or blanknum = 7 Then
                    If MsgBox(msg(0)("sweeponoff"), MsgBoxStyle.YesNo) = vbYes Then
                        sweep = True
                    End If
                End If

                For j = 0 To 8
                    ' Fields that are not swept copy point 0 into all ncalc points.
                    If j <> blanknum And (j <> 6 And j <> 7 Or Not sweep) Then
                        For i = 0 To ncalc - 1
                            src(j)(i) = src(j)(0)
                        Next
                    Else
                        For i = 0 To ncalc - 1
                            If j = 0 Then
                                ' fo is spaced logarithmically as datmin * (datdefault / datmin) ^
                                ' (i / 50). Example: 0.000001 to 1 gives 0.000001 at i = 0, 0.001
                                ' at i = 25 and 1 at i = 50.
                                src(j)(i) = datmin(j) * ((datdefault(j) / datmin(j)) ^ (i / (ncalc - 1)))
                            Else
                                ' Other fields are spaced linearly. Example: modr from 0 to 1
                                ' gives 0, 0.02, 0.04 and so on up to 1 at i = 50.
                                src(j)(i) = datmin(j) + (datdefault(j) - datmin(j)) * i / (ncalc - 1)
                            End If
                            ' A swept fc is multiplied by 1000 to match the stored scale of the
                            ' other fc values.
                            If j = 1 Then
                                src(j)(i) *= 1000
                            End If
                        Next
                    End If
                Next

            End If
            For n = 0 To ncalc - 1

                ' Mode codes above 1.1 take the AC path through Losscalculation, and mode 1 takes
                ' the DC path through dcloss.
                If modarm(n) > 1.1 Then
                    ' Losscalculation returns seven waveforms of nsamp1c samples each, in the
                    ' order igbt, fwd, ivi, ivd, on, off, rr. The resampling below treats each of
                    ' them as one period.
                    lossres = Losscalculation(fo(n), ic(n), fc(n), pf(n), modr(n), vcc(n), modarm(n), rgon(n), rgoff(n),
                                              ivi, ivd, eon, eoff, err, ergon, ergoff, ergrr, vccstd, rgstdon, rgstdoff, nsamp1c, ipm)
                    igbtloss = lossres(0)
                    fwdloss = lossres(1)
                    iviloss = lossres(2)
                    ivdloss = lossres(3)
                    onloss = lossres(4)
                    offloss = lossres(5)
                    rrloss = lossres(6)
                    If caltag = 2 Then
                        For j = 0 To 6
                            ' In a sweep, each point keeps only the mean of each loss waveform.
                            results(j)(n) = average(lossres(j))
                        Next
                    End If

                    t1cycle = 1 / fo(n)
                    nsamp = fourienum * 2
                    ' src keeps references to the nsamp1c-long waveforms, so they survive the
                    ' ReDim that gives the names new nsamp-long arrays.
                    src = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss}
                    ReDim igbtloss(nsamp - 1), fwdloss(nsamp - 1), iviloss(nsamp - 1), ivdloss(nsamp - 1)
                    ReDim onloss(nsamp - 1), offloss(nsamp - 1), rrloss(nsamp - 1)
                    dst = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss}

                    For i = 0 To nsamp - 1
                        ' Linear interpolation with wrap-around: output sample i at phase i/nsamp
                        ' lies in source interval nc, and the last interval interpolates toward
                        ' sample 0. Example: nsamp1c = 4, nsamp = 8, i = 3 gives nc = 1 and
                        ' fraction (3/8 - 1/4) * 4 = 0.5, halfway between samples 1 and 2.
                        nc = CInt(Int(i * nsamp1c / nsamp))
                        For j = 0 To 6
                            dst(j)(i) = src(j)(nc) +
                                (src(j)((nc + 1) Mod nsamp1c) - src(j)(nc)) * (i / nsamp - nc / nsamp1c) * nsamp1c
                        Next
                    Next
                    ' The IGBT and FWD rises above the case pass each loss waveform through fft,
                    ' losstotemp with that device's network, and rfft. Only element 0 of
                    ' losstotemp's result is used here.
                    ta12 = rfft(losstotemp(fft(igbtloss), t1cycle, igbtrth, igbttth)(0))
                    ta22 = rfft(losstotemp(fft(fwdloss), t1cycle, fwdrth, fwdtth)(0))

                    ReDim caseloss(nsamp - 1), finloss(nsamp - 1)
                    ReDim tigbt(nsamp - 1), tfwd(nsamp - 1), tcase(nsamp - 1), tfwdcase(nsamp - 1), tfin(nsamp - 1)

                    If calhsink Then

                        For i = 0 To nsamp - 1
                            ' caseloss sums the IGBT and FWD losses, and finloss is six times that
                            ' sum.
                            caseloss(i) = igbtloss(i) + fwdloss(i)
                            finloss(i) = caseloss(i) * 6
                        Next

                        ta13 = rfft(losstotemp(fft(caseloss), t1cycle, caserth, casetth)(0))
                        ta23 = rfft(losstotemp(fft(finloss), t1cycle, finrth, fintth)(0))
                        For i = 0 To nsamp - 1
                            ' Temperatures stack from the ambient value: tfin is ta0 plus the fin
                            ' rise, the case is tfin plus the case rise, and each device adds its
                            ' own rise. Here tfwdcase equals tcase.
                            tfin(i) = ta0 + ta23(i)
                            tcase(i) = tfin(i) + ta13(i)
                            tfwdcase(i) = tfin(i) + ta13(i)
                            tigbt(i) = tcase(i) + ta12(i)
                            tfwd(i) = tfwdcase(i) + ta22(i)
                        Next

                    Else
                        ' Without the heatsink model, the fin and case temperatures are held at
                        ' tc0 and only the device rises vary.
                        For i = 0 To nsamp - 1
                            tfin(i) = tc0
                            tcase(i) = tc0
                            tfwdcase(i) = tc0
                            tigbt(i) = tc0 + ta12(i)
                            tfwd(i) = tc0 + ta22(i)
                        Next
                    End If
                Else
                    dcres = dcloss(ic(n), fc(n), modr(n), vcc(n), modarm(n), rgon(n), rgoff(n),
                                   ivi, ivd, eon, eoff, err, ergon, ergoff, ergrr, vccstd, rgstdon, rgstdoff, ipm)

                    ' A DC point is stored as two identical samples with t1cycle = 1. The min,
                    ' average, max and thinning code can then treat it like any waveform.
                    nsamp = 2
                    t1cycle = 1
                    ReDim igbtloss(1), fwdloss(1), iviloss(1), ivdloss(1), onloss(1), offloss(1), rrloss(1)
                    ReDim otherigbtloss(1), otherfwdloss(1), aux1(1), aux2(1), aux3(1), aux4(1), aux5(1)
                    src = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss,
                           otherigbtloss, otherfwdloss, aux1, aux2, aux3, aux4, aux5}
                    ' All fourteen dcres values fill the two-sample arrays, but only the first
                    ' seven go into results.
                    For j = 0 To 13
                        src(j)(0) = dcres(j)
                        src(j)(1) = dcres(j)
                        If j < 7 Then
                            results(j)(n) = dcres(j)
                        End If
                    Next

                    ReDim ta12(0), ta22(0), ta13(0), ta23(0), ta32(0)
                    ReDim tigbt(1), tfwd(1), tcase(1), tfin(1), tfwdcase(1)

                    ' The DC steady rise is loss times the network total. Example: 100 with
                    ' igbtrthsum = 0.2 gives 20.
                    ta12(0) = igbtloss(0) * igbtrthsum
                    ta22(0) = fwdloss(0) * fwdrthsum

                    If calhsink Then
                        ' Each device's case rise uses the whole caserthsum. The fin sees both
                        ' device losses plus twice the other devices' losses. Example: IGBT 10,
                        ' FWD 5, others 2 and 1, finrthsum 0.1 gives (10 + 5 + 2 * 3) * 0.1 = 2.1.
                        ta13(0) = igbtloss(0) * caserthsum
                        ta32(0) = fwdloss(0) * caserthsum
                        ta23(0) = (igbtloss(0) + fwdloss(0) + 2 * (otherigbtloss(0) + otherfwdloss(0))) * finrthsum

                        ' Both DC samples get the same stacked temperatures. Here tfwdcase uses
                        ' the FWD's own case rise ta32.
                        tfin = New Double() {ta0 + ta23(0), ta0 + ta23(0)}
                        tcase = New Double() {tfin(0) + ta13(0), tfin(0) + ta13(0)}
                        tfwdcase = New Double() {tfin(0) + ta32(0), tfin(0) + ta32(0)}
                        tigbt = New Double() {tcase(0) + ta12(0), tcase(0) + ta12(0)}
                        tfwd = New Double() {tfwdcase(0) + ta22(0), tfwdcase(0) + ta22(0)}
                    Else
                        tfin = New Double() {tc0, tc0}
                        tcase = New Double() {tc0, tc0}
                        tfwdcase = New Double() {tc0, tc0}
                        tigbt = New Double() {tc0 + ta12(0), tc0 + ta12(0)}
                        tfwd = New Double() {tc0 + ta22(0), tc0 + ta22(0)}
                    End If
                End If

                If caltag = 2 Then
                    src = {tigbt, tfwd, tcase, tfin}
                    For i = 7 To 18
                        ' Rows 7 to 18 cycle through minimum, average and maximum for tigbt, tfwd,
                        ' tcase and tfin in turn. Example: i = 12 gives (12 - 7) \ 3 = 1, which is
                        ' tfwd, and (12 - 7) Mod 3 = 2, which is the maximum.
                        If ((i - 7) Mod 3 = 0) Then
                            tmpvalue = minimum(src((i - 7) \ 3))
                        ElseIf ((i - 7) Mod 3 = 1) Then
                            tmpvalue = average(src((i - 7) \ 3))
                        Else
                            tmpvalue = maximum(src((i - 7) \ 3))
                        End If
                        results(i)(n) = tmpvalue
                    Next

                    ' Progress is shown every ten points at 2% per point, so point 50 shows 100%.
                    If ((n + 1) Mod 10 = 0) Then
                        Form1.Label65.Text = (n + 1) * 2 & "%"
                        Form1.Refresh()
                    End If
                End If
            Next

            Form1.Label65.Text = ""

            ' In a sweep the plotted axis is the calculation point, so nsamp becomes ncalc.
            If caltag = 2 Then
                nsamp = ncalc
            End If

            ' A single point keeps its nsamp-long waveforms. The nine input arrays are widened to
            ' nsamp, with the point's values repeated. The min and max arrays are only given their
            ' size.
            If caltag = 0 Then
                src = {fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

                ReDim tigbtmax(nsamp - 1)
                ReDim tfwdmax(nsamp - 1)
                ReDim tcasemax(nsamp - 1)
                ReDim tfinmax(nsamp - 1)
                ReDim tigbtmin(nsamp - 1)
                ReDim tfwdmin(nsamp - 1)
                ReDim tcasemin(nsamp - 1)
                ReDim tfinmin(nsamp - 1)

                ReDim fo(nsamp - 1)
                ReDim fc(nsamp - 1)
                ReDim ic(nsamp - 1)
                ReDim pf(nsamp - 1)
                ReDim modr(nsamp - 1)
                ReDim vcc(nsamp - 1)
                ReDim modarm(nsamp - 1)
                ReDim rgon(nsamp - 1)
                ReDim rgoff(nsamp - 1)
                dst = {fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

                For i = 0 To 8
                    For j = 0 To nsamp - 1
                        dst(i)(j) = src(i)(0)
                    Next
                Next

            Else
                ' In a sweep each results row becomes a plotted series directly. tfwdcase shares
                ' results(14), the tcase averages.
                igbtloss = results(0)
                fwdloss = results(1)
                iviloss = results(2)
                ivdloss = results(3)
                onloss = results(4)
                offloss = results(5)
                rrloss = results(6)

                tigbtmin = results(7)
                tigbt = results(8)
                tigbtmax = results(9)
                tfwdmin = results(10)
                tfwd = results(11)
                tfwdmax = results(12)
                tcasemin = results(13)
                tcase = results(14)
                tcasemax = results(15)
                tfinmin = results(16)
                tfin = results(17)
                tfinmax = results(18)
                tfwdcase = results(14)

            End If

        Else
            '過渡データ
            nsamp = 2 ^ (20 - Form1.DomainUpDown3.SelectedIndex)

            '時間windowの刻みをデータ数に合わせる
            src = {time, fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}
            ' src holds the grid rows so they can be resampled onto nsamp equal time steps, where
            ' nsamp = 2 ^ (20 - SelectedIndex). Example: index 4 gives 65536 steps.
            ReDim time(nsamp - 1)
            ReDim fo(nsamp - 1)
            ReDim fc(nsamp - 1)
            ReDim ic(nsamp - 1)
            ReDim pf(nsamp - 1)
            ReDim modr(nsamp - 1)
            ReDim vcc(nsamp - 1)
            ReDim modarm(nsamp - 1)
            ReDim rgon(nsamp - 1)
            ReDim rgoff(nsamp - 1)
            dst = {time, fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

            ReDim igbtloss(nsamp - 1)
            ReDim fwdloss(nsamp - 1)
            ReDim otherigbtloss(nsamp - 1)
            ReDim otherfwdloss(nsamp - 1)
            ReDim iviloss(nsamp - 1)
            ReDim ivdloss(nsamp - 1)
            ReDim onloss(nsamp - 1)
            ReDim offloss(nsamp - 1)
            ReDim rrloss(nsamp - 1)
            ReDim caseloss(nsamp - 1)
            ReDim fwdcaseloss(nsamp - 1)
            ReDim finloss(nsamp - 1)

            ' The profile period is the last row's time, and the uniform steps cover 0 up to just
            ' below it.
            tperiod = src(0)(nrow - 1)
            t1cycle = tperiod
            For j = 0 To 9
                dst(j)(0) = src(j)(0)
            Next

            nac = 0
            sw = 0

            ' time(n) = tperiod * n / nsamp. sw advances to the first row whose time is at or
            ' after time(n) and never moves back, because time(n) grows with n.
            For n = 1 To nsamp - 1
                time(n) = t1cycle / nsamp * n
                Do Until (src(0)(sw) >= time(n))
                    sw += 1
                Loop

                For j = 1 To 9
                    ' Linear interpolation between rows sw - 1 and sw. Example: rows at 0 and 10
                    ' with fo 0 and 50 give 12.5 at time 2.5.
                    dst(j)(n) = src(j)(sw - 1) + (src(j)(sw) - src(j)(sw - 1)) * (time(n) - src(0)(sw - 1)) / (src(0)(sw) - src(0)(sw - 1))
                Next

                ' A segment starting in mode 1 forces fo to 0 for its samples.
                If src(7)(sw - 1) < 1.1 Then
                    dst(1)(n) = 0
                End If

                ' The mode is held from the segment's starting row instead of being interpolated.
                ' nac counts the AC samples for the time estimate.
                dst(7)(n) = src(7)(sw - 1)
                If dst(7)(n) > 1.1 Then
                    nac += 1
                End If

            Next

            ' ndc is the DC share of the sample count used by the running time estimate.
            ndc = nsamp + 1 - nac
            ReDim ripple(17)
            For j = 0 To 17
                ReDim ripple(j)(nsamp - 1)
            Next

            ' speedratio and fftcost weight the time estimate. A DC sample counts 1/speedratio of
            ' an AC sample, and nsamp/fftcost adds the cost of the later filtering.
            If calhsink Then
                speedratio = 2200
            Else
                speedratio = 1057
            End If
            If calhsink Then
                fftcost = 50 / lossfouriemag
            Else
                fftcost = 25 / lossfouriemag
            End If

            lasttime = DateAndTime.Timer
            nacdone = 0
            ndcdone = 0
            slownum = 10
            asked = 0
            For n = 0 To nsamp - 1

                If modarm(n) > 1.1 Then
                    nacdone += 1

                    lossres = Losscalculation(fo(n), ic(n), fc(n), pf(n), modr(n), vcc(n), modarm(n), rgon(n), rgoff(n),
                                              ivi, ivd, eon, eoff, err, ergon, ergoff, ergrr, vccstd, rgstdon, rgstdoff, nsamp1c, ipm)

                    src = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss}
                    ' Each AC sample keeps the mean of every loss waveform over its nsamp1c
                    ' samples. src references the module arrays, so src(j)(n) writes igbtloss(n),
                    ' fwdloss(n) and so on.
                    For j = 0 To 6
                        tmpvalue = 0
                        For i = 0 To nsamp1c - 1
                            tmpvalue += lossres(j)(i)
                        Next
                        src(j)(n) = tmpvalue / nsamp1c
                    Next

                    If Not onlyavetemp Then
                        '------------------------------------------------
                        'IGBTのシミュレーション（グラフ作成用）
                        nsamp21c = fourienum

                        ' For the ripple, one cycle at this sample's fo is rebuilt on fourienum
                        ' points with the same wrap-around interpolation used for single points.
                        t1cycle = 1 / fo(n)

                        ReDim cycigbt(nsamp21c - 1), cycfwd(nsamp21c - 1), cyccase(nsamp21c - 1), cycfin(nsamp21c - 1)

                        For i = 0 To nsamp21c - 1
                            sw = CInt(Int(i * nsamp1c / nsamp21c))

                            cycigbt(i) = lossres(0)(sw) + (lossres(0)((sw + 1) Mod nsamp1c) - lossres(0)(sw)) * (i / nsamp21c - sw / nsamp1c) * nsamp1c
                            cycfwd(i) = lossres(1)(sw) + (lossres(1)((sw + 1) Mod nsamp1c) - lossres(1)(sw)) * (i / nsamp21c - sw / nsamp1c) * nsamp1c
                        Next

                        ta12 = rfft(losstotemp(fft(cycigbt), t1cycle, igbtrth, igbttth)(0))
                        ta22 = rfft(losstotemp(fft(cycfwd), t1cycle, fwdrth, fwdtth)(0))
                        ReDim tigbt(nsamp21c - 1)
                        ReDim tfwd(nsamp21c - 1)
                        ReDim tcase(nsamp21c - 1)
                        ReDim tfin(nsamp21c - 1)
                        ReDim ta13(nsamp21c - 1)
                        ReDim ta23(nsamp21c - 1)

                        ' In this per-cycle model, tfwd rests on tcase because no separate FWD
                        ' case rise is computed.
                        If calhsink Then
                            For i = 0 To nsamp21c - 1
                                cyccase(i) = cycigbt(i) + cycfwd(i)
                                cycfin(i) = cyccase(i) * 6
                            Next
                            ta13 = rfft(losstotemp(fft(cyccase), t1cycle, caserth, casetth)(0))
                            ta23 = rfft(losstotemp(fft(cycfin), t1cycle, finrth, fintth)(0))

                            For i = 0 To nsamp21c - 1
                                tfin(i) = ta0 + ta23(i)
                                tcase(i) = tfin(i) + ta13(i)
                                tigbt(i) = tcase(i) + ta12(i)
                                tfwd(i) = tcase(i) + ta22(i)
                            Next
                        Else
                            For i = 0 To nsamp21c - 1
                                tfin(i) = tc0
                                tcase(i) = tc0
                                tigbt(i) = tc0 + ta12(i)
                                tfwd(i) = tc0 + ta22(i)
                            Next

                        End If
                        ' The first four entries are temperatures and the last four are the rises
                        ' ta12, ta22, ta13 and ta23. aveval holds the means of the rises.
                        src = {tigbt, tfwd, tcase, tfin, ta12, ta22, ta13, ta23}

                        ReDim aveval(3)
                        For l = 0 To 3
                            aveval(l) = average(src(l + 4))
                        Next

                        counter = 0

                        ' Pairs (l, l2) with l not greater than l2, skipping (0,1), give nine
                        ' entries in the order (0,0), (0,2), (0,3), (1,1), (1,2), (1,3), (2,2),
                        ' (2,3), (3,3). At the sample where temperature l peaks, ripple(k) is how
                        ' far rise l2 sits above its mean. At the sample where it is lowest,
                        ' ripple(k + 9) is how far below its mean it sits.
                        For l = 0 To 3
                            For l2 = l To 3
                                If Not (l = 0 And l2 = 1) Then
                                    kp = CInt(maxindex(src(l)))
                                    ripple(counter)(n) = src(l2 + 4)(kp) - aveval(l2)
                                    kp = CInt(minindex(src(l)))
                                    ripple(counter + 9)(n) = aveval(l2) - src(l2 + 4)(kp)
                                    counter += 1
                                End If
                            Next
                        Next

                    Else
                        ' With onlyavetemp set, the ripple is zero and only the averaged losses
                        ' are used.
                        For j = 0 To 17
                            ripple(j)(n) = 0
                        Next
                    End If

                    ' For AC samples the FWD case loss equals the combined case loss, and the fin
                    ' loss is six times it.
                    caseloss(n) = igbtloss(n) + fwdloss(n)
                    fwdcaseloss(n) = caseloss(n)
                    finloss(n) = caseloss(n) * 6

                Else
                    ndcdone += 1

                    dcres = dcloss(ic(n), fc(n), modr(n), vcc(n), modarm(n), rgon(n), rgoff(n),
                                   ivi, ivd, eon, eoff, err, ergon, ergoff, ergrr, vccstd, rgstdon, rgstdoff, ipm)
                    ' DC samples take dcres directly. caseloss holds only the IGBT loss,
                    ' fwdcaseloss only the FWD loss, and finloss adds twice each of the other
                    ' devices' losses.
                    igbtloss(n) = dcres(0)
                    fwdloss(n) = dcres(1)
                    iviloss(n) = dcres(2)
                    ivdloss(n) = dcres(3)
                    onloss(n) = dcres(4)
                    offloss(n) = dcres(5)
                    rrloss(n) = dcres(6)
                    otherigbtloss(n) = dcres(7)
                    otherfwdloss(n) = dcres(8)
                    caseloss(n) = igbtloss(n)
                    fwdcaseloss(n) = fwdloss(n)
                    finloss(n) = igbtloss(n) + otherigbtloss(n) * 2 + fwdloss(n) + otherfwdloss(n) * 2
                    For j = 0 To 17
                        ripple(j)(n) = 0
                    Next

                End If
                ' The values at sample 0 are saved as starting values. They are loss times the
                ' total network resistance, plus the ripple entries, and expdecrease receives them
                ' when the profile is not cyclic.
                If n = 0 Then
                    igbtloss0 = igbtloss(0) * igbtrthsum
                    fwdloss0 = fwdloss(0) * fwdrthsum
                    caseloss0 = caseloss(0) * caserthsum
                    fwdcaseloss0 = fwdcaseloss(0) * caserthsum
                    finloss0 = finloss(0) * finrthsum
                    For j = 0 To 17
                        ripple0(j) = ripple(j)(0)
                    Next
                End If

                tmpvalue = DateAndTime.Timer
                ' After more than a second, the remaining time is estimated from the rate since
                ' lasttime. Example: 1.2 s for 100 AC samples, with 900 left, nsamp/fftcost = 90
                ' and slownum 10, gives 1.2/100 * (900 + 90 + 10) = 12 s. The counters are then
                ' rebased to the samples still left.
                If tmpvalue - lasttime > 1 Then
                    esttime = (tmpvalue - lasttime) / (nacdone + ndcdone / speedratio) * (nac - nacdone + (ndc - ndcdone) / speedratio + nsamp / fftcost + slownum)
                    nac -= nacdone
                    ndc -= ndcdone
                    nacdone = 0
                    ndcdone = 0
                    lasttime = tmpvalue

                    ' The user is asked at most once, when the estimate exceeds 5 s. Answering No
                    ' closes the form. Later estimates are only shown in Label79.
                    If asked = 0 And esttime > 5 Then
                        If MsgBox(msg(0)("calc_time0") +
                            esttime.ToString("F2") +
                            "[sec]" + msg(0)("calc_time1"), MsgBoxStyle.YesNo) = vbNo Then
                            Close()
                            Exit Sub
                        End If
                        ' The timer is restarted after the dialog so the time spent waiting for
                        ' the user is not counted as calculation time.
                        lasttime = DateAndTime.Timer
                        asked = 1
                    Else
                        Form1.Label79.Text = esttime.ToString("F2")
                        Form1.Refresh()
                    End If

                End If

            Next

            ' The losses are refined to nsamp * lossfouriemag samples before filtering. dst keeps
            ' the 37 coarse series: 10 losses, 9 inputs and 18 ripple entries.
            nfine = nsamp * lossfouriemag

            dst = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss, caseloss, fwdcaseloss, finloss,
                   fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff,
                   ripple(0), ripple(1), ripple(2), ripple(3), ripple(4), ripple(5), ripple(6), ripple(7), ripple(8),
                   ripple(9), ripple(10), ripple(11), ripple(12), ripple(13), ripple(14), ripple(15), ripple(16), ripple(17)}

            ReDim igbtloss(nfine - 1)
            ReDim fwdloss(nfine - 1)
            ReDim iviloss(nfine - 1)
            ReDim ivdloss(nfine - 1)
            ReDim onloss(nfine - 1)
            ReDim offloss(nfine - 1)
            ReDim rrloss(nfine - 1)
            ReDim caseloss(nfine - 1)
            ReDim fwdcaseloss(nfine - 1)
            ReDim finloss(nfine - 1)
            ReDim tigbt(nfine - 1)
            ReDim tfwd(nfine - 1)
            ReDim tcase(nfine - 1)
            ReDim tfin(nfine - 1)
            ReDim tfwdcase(nfine - 1)
            ReDim fo(nfine - 1)
            ReDim fc(nfine - 1)
            ReDim ic(nfine - 1)
            ReDim pf(nfine - 1)
            ReDim modr(nfine - 1)
            ReDim vcc(nfine - 1)
            ReDim modarm(nfine - 1)
            ReDim rgon(nfine - 1)
            ReDim rgoff(nfine - 1)

            For j = 0 To 17
                ReDim ripple(j)(nfine - 1)
            Next

            src = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss, caseloss, fwdcaseloss, finloss,
                   fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff,
                   ripple(0), ripple(1), ripple(2), ripple(3), ripple(4), ripple(5), ripple(6), ripple(7), ripple(8),
                   ripple(9), ripple(10), ripple(11), ripple(12), ripple(13), ripple(14), ripple(15), ripple(16), ripple(17)}

            ratio = CInt(nfine / nsamp)

            For i = 0 To nfine - 1
                ' Each fine sample interpolates between coarse samples sw and sw + 1, wrapping to
                ' 0 at the end. Example: ratio 4, i = 6 gives sw = 1 and fraction 6/4 - 1 = 0.5.
                ' modarm is interpolated here too.
                sw = CInt(Int(i / ratio))
                For j = 0 To 36
                    src(j)(i) = dst(j)(sw) + (dst(j)((sw + 1) Mod nsamp) - dst(j)(sw)) * (i / nfine - sw / nsamp) * nsamp
                Next
            Next
            nsamp = nfine

            ReDim tigbtmax(nsamp - 1)
            ReDim tfwdmax(nsamp - 1)
            ReDim tcasemax(nsamp - 1)
            ReDim tfinmax(nsamp - 1)
            ReDim tigbtmin(nsamp - 1)
            ReDim tfwdmin(nsamp - 1)
            ReDim tcasemin(nsamp - 1)
            ReDim tfinmin(nsamp - 1)

            ' restcount counts the remaining filtering steps for the time display: 45, or 55 with
            ' the heatsink model.
            t1cycle = tperiod
            restcount = 45
            If calhsink Then
                restcount = 55
            End If

            lasttime = DateAndTime.Timer
            ' Element 0 of losstotemp's result goes to rfft. Element 1 goes to expdecrease with
            ' the starting rise igbtloss0 when the profile is not cyclic.
            tempres = losstotemp(fft(igbtloss), t1cycle, igbtrth, igbttth)
            ta12 = rfft(tempres(0))
            If Not cyclic Then
                ta12 = expdecrease(ta12, tempres(1), igbtloss0, t1cycle, igbtrth, igbttth, lossfouriemag)
            End If
            tempres = losstotemp(fft(fwdloss), t1cycle, fwdrth, fwdtth)
            ta22 = rfft(tempres(0))
            If Not cyclic Then
                ta22 = expdecrease(ta22, tempres(1), fwdloss0, t1cycle, fwdrth, fwdtth, lossfouriemag)
            End If
            ' The time per step is measured from the two device filters. The display shows
            ' (restcount + 0.5) steps at that rate.
            esttime = (DateAndTime.Timer - lasttime) / 2
            restcount -= 2
            Form1.Label79.Text = ((restcount + 0.5) * esttime).ToString("F2")

            Form1.Refresh()

            totaltime = esttime * restcount
            ' The full-run estimate asks only if the user was not already asked during the loss
            ' loop.
            If asked = 0 And totaltime > 5 Then
                If MsgBox(msg(0)("calc_time0") +
                            totaltime.ToString("F2") +
                            "[sec]" + msg(0)("calc_time1"), MsgBoxStyle.YesNo) = vbNo Then
                    Close()
                    Exit Sub
                End If
            End If

            ' Each network's weights are its values divided by their sum, so each set sums to
            ' 1. caserth was built to sum to caserthsum, so weights(2) equals igbtrth / igbtrthsum.
            ' A zero sum gives NaN weights.
            tconst = {igbttth, fwdtth, casetth, fintth}
            ReDim weights(3)
            ReDim weights(0)(3)
            ReDim weights(1)(3)
            ReDim weights(2)(3)
            ReDim weights(3)(3)
            For i = 0 To 3
                weights(0)(i) = igbtrth(i) / igbtrthsum
                weights(1)(i) = fwdrth(i) / fwdrthsum
                weights(2)(i) = caserth(i) / caserthsum
                weights(3)(i) = finrth(i) / finrthsum
            Next
            ' order(k) is the l2 of ripple entry k. Filtering applies networks 0 to order(k),
            ' skipping network 1, or only network 1 when order(k) is 1. Example: order 3 applies
            ' networks 0, 2 and 3.
            Dim order() As Integer = {0, 2, 3, 1, 2, 3, 2, 3, 3}

            For j = 0 To 17
                For l = 0 To order(j Mod 9)
                    If order(j Mod 9) <> 1 And l <> 1 Or order(j Mod 9) = 1 And l <> 0 Then

                        ' Each pass replaces ripple(j) with its filtered form, so several networks
                        ' apply one after another. restdisp receives and returns the remaining
                        ' step count.
                        tempres = losstotemp(fft(ripple(j)), t1cycle, weights(l), tconst(l))
                        ripple(j) = rfft(tempres(0))

                        restcount = restdisp(restcount, esttime)
                        If Not cyclic Then
                            ripple(j) = expdecrease(ripple(j), tempres(1), ripple0(j), t1cycle, weights(l), tconst(l), lossfouriemag)
                        End If

                    End If
                Next
            Next

            ' With the heatsink model, the case, FWD-case and fin rises are filtered in the same
            ' way and stacked on ta0.
            If calhsink Then
                tempres = losstotemp(fft(caseloss), t1cycle, caserth, casetth)
                ta13 = rfft(tempres(0))
                restcount = restdisp(restcount, esttime)
                If Not cyclic Then
                    ta13 = expdecrease(ta13, tempres(1), caseloss0, t1cycle, caserth, casetth, lossfouriemag)
                End If

                tempres = losstotemp(fft(fwdcaseloss), t1cycle, caserth, casetth)
                ta32 = rfft(tempres(0))
                restcount = restdisp(restcount, esttime)
                If Not cyclic Then
                    ta32 = expdecrease(ta32, tempres(1), fwdcaseloss0, t1cycle, caserth, casetth, lossfouriemag)
                End If

                tempres = losstotemp(fft(finloss), t1cycle, finrth, fintth)
                ta23 = rfft(tempres(0))
                restcount = restdisp(restcount, esttime)
                If Not cyclic Then
                    ta23 = expdecrease(ta23, tempres(1), finloss0, t1cycle, finrth, fintth, lossfouriemag)
                End If

                For n = 0 To nsamp - 1
                    tfin(n) = ta0 + ta23(n)
                    tcase(n) = tfin(n) + ta13(n)
                    tfwdcase(n) = tfin(n) + ta32(n)
                    tigbt(n) = tcase(n) + ta12(n)
                    tfwd(n) = tfwdcase(n) + ta22(n)
                    ' Maximum and minimum add or subtract the ripple sums. Example: tigbt 80 with
                    ' ripple(0..2) of 3, 1 and 0.5 gives tigbtmax 84.5.
                    tigbtmax(n) = tigbt(n) + ripple(0)(n) + ripple(1)(n) + ripple(2)(n)
                    tfwdmax(n) = tfwd(n) + ripple(3)(n) + ripple(4)(n) + ripple(5)(n)
                    tcasemax(n) = tcase(n) + ripple(6)(n) + ripple(7)(n)
                    tfinmax(n) = tfin(n) + ripple(8)(n)
                    tigbtmin(n) = tigbt(n) - ripple(9)(n) - ripple(10)(n) - ripple(11)(n)
                    tfwdmin(n) = tfwd(n) - ripple(12)(n) - ripple(13)(n) - ripple(14)(n)
                    tcasemin(n) = tcase(n) - ripple(15)(n) - ripple(16)(n)
                    tfinmin(n) = tfin(n) - ripple(17)(n)
                Next
            Else

                ' Without the heatsink model, the fin and case stay at tc0 and the device rises
                ' and ripple are added to it.
                For n = 0 To nsamp - 1
                    tfin(n) = tc0
                    tcase(n) = tc0
                    tfwdcase(n) = tc0
                    tigbt(n) = tc0 + ta12(n)
                    tfwd(n) = tc0 + ta22(n)
                    tigbtmax(n) = tigbt(n) + ripple(0)(n) + ripple(1)(n) + ripple(2)(n)
                    tfwdmax(n) = tfwd(n) + ripple(3)(n) + ripple(4)(n) + ripple(5)(n)
                    tcasemax(n) = tcase(n) + ripple(6)(n) + ripple(7)(n)
                    tfinmax(n) = tfin(n) + ripple(8)(n)
                    tigbtmin(n) = tigbt(n) - ripple(9)(n) - ripple(10)(n) - ripple(11)(n)
                    tfwdmin(n) = tfwd(n) - ripple(12)(n) - ripple(13)(n) - ripple(14)(n)
                    tcasemin(n) = tcase(n) - ripple(15)(n) - ripple(16)(n)
                    tfinmin(n) = tfin(n) - ripple(17)(n)
                Next
            End If

        End If

        If caltag = 1 Then

            ' In profile mode, every lossfouriemag-th fine sample is kept for the 29 output
            ' series, returning to the resampled grid size.
            nsamp = nsamp / lossfouriemag

            src = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss,
                   tigbt, tfwd, tcase, tfwdcase, tfin,
                   tigbtmax, tfwdmax, tcasemax, tfinmax, tigbtmin, tfwdmin, tcasemin, tfinmin,
                   fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

            ReDim igbtloss(nsamp - 1)
            ReDim fwdloss(nsamp - 1)
            ReDim iviloss(nsamp - 1)
            ReDim ivdloss(nsamp - 1)
            ReDim onloss(nsamp - 1)
            ReDim offloss(nsamp - 1)
            ReDim rrloss(nsamp - 1)
            ReDim tigbt(nsamp - 1)
            ReDim tfwd(nsamp - 1)
            ReDim tcase(nsamp - 1)
            ReDim tfwdcase(nsamp - 1)
            ReDim tfin(nsamp - 1)

            ReDim tigbtmax(nsamp - 1)
            ReDim tfwdmax(nsamp - 1)
            ReDim tcasemax(nsamp - 1)
            ReDim tfinmax(nsamp - 1)
            ReDim tigbtmin(nsamp - 1)
            ReDim tfwdmin(nsamp - 1)
            ReDim tcasemin(nsamp - 1)
            ReDim tfinmin(nsamp - 1)

            ReDim fo(nsamp - 1)
            ReDim fc(nsamp - 1)
            ReDim ic(nsamp - 1)
            ReDim pf(nsamp - 1)
            ReDim modr(nsamp - 1)
            ReDim vcc(nsamp - 1)
            ReDim modarm(nsamp - 1)
            ReDim rgon(nsamp - 1)
            ReDim rgoff(nsamp - 1)

            dst = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss,
                   tigbt, tfwd, tcase, tfwdcase, tfin,
                   tigbtmax, tfwdmax, tcasemax, tfinmax, tigbtmin, tfwdmin, tcasemin, tfinmin,
                   fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

            For j = 0 To 28
                For i = 0 To nsamp - 1
                    dst(j)(i) = src(j)(i * lossfouriemag)
                Next
            Next

        End If

        ' These assign array references. The ReDim calls below create new arrays, so the *dat
        ' variables keep the full-length data while the original names are thinned for the graph.
        igbtlossdat = igbtloss
        fwdlossdat = fwdloss
        ivilossdat = iviloss
        ivdlossdat = ivdloss
        onlossdat = onloss
        offlossdat = offloss
        rrlossdat = rrloss
        tigbtdat = tigbt
        tfwddat = tfwd
        tcasedat = tcase
        tfwdcasedat = tfwdcase
        tfindat = tfin

        tigbtmaxdat = tigbtmax
        tfwdmaxdat = tfwdmax
        tcasemaxdat = tcasemax
        tfinmaxdat = tfinmax
        tigbtmindat = tigbtmin
        tfwdmindat = tfwdmin
        tcasemindat = tcasemin
        tfinmindat = tfinmin

        fodat = fo
        fcdat = fc
        icdat = ic
        pfdat = pf
        modrdat = modr
        vccdat = vcc
        modarmdat = modarm
        rgondat = rgon
        rgoffdat = rgoff

        ' Time values are uniform steps over t1cycle. For a sweep, the axis is the calculation
        ' point and no timedat is built here.
        If caltag <> 2 Then
            ReDim timedat(nsamp - 1)
            For k = 0 To nsamp - 1
                timedat(k) = t1cycle / nsamp * k
            Next

        End If
        nsampdat = nsamp

        ' caltag 0 halves nsampgraph itself, so the new value remains after Load.
        If caltag = 0 Then
            nsampgraph /= 2
        End If
        If nsampgraph > nsamp Then
            nsampgraph = nsamp
        End If
        ' stepnum is the thinning stride. Example: nsamp 65536 and nsampgraph 4096 give 16,
        ' keeping samples 0, 16, 32 and so on.
        stepnum = CInt(nsamp / nsampgraph)
        nsamp = nsampgraph

        src = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss,
               tigbt, tfwd, tcase, tfwdcase, tfin,
               tigbtmax, tfwdmax, tcasemax, tfinmax, tigbtmin, tfwdmin, tcasemin, tfinmin,
               fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

        ReDim igbtloss(nsamp - 1)
        ReDim fwdloss(nsamp - 1)
        ReDim iviloss(nsamp - 1)
        ReDim ivdloss(nsamp - 1)
        ReDim onloss(nsamp - 1)
        ReDim offloss(nsamp - 1)
        ReDim rrloss(nsamp - 1)
        ReDim tigbt(nsamp - 1)
        ReDim tfwd(nsamp - 1)
        ReDim tcase(nsamp - 1)
        ReDim tfwdcase(nsamp - 1)
        ReDim tfin(nsamp - 1)

        ReDim tigbtmax(nsamp - 1)
        ReDim tfwdmax(nsamp - 1)
        ReDim tcasemax(nsamp - 1)
        ReDim tfinmax(nsamp - 1)
        ReDim tigbtmin(nsamp - 1)
        ReDim tfwdmin(nsamp - 1)
        ReDim tcasemin(nsamp - 1)
        ReDim tfinmin(nsamp - 1)

        ReDim fo(nsamp - 1)
        ReDim fc(nsamp - 1)
        ReDim ic(nsamp - 1)
        ReDim pf(nsamp - 1)
        ReDim modr(nsamp - 1)
        ReDim vcc(nsamp - 1)
        ReDim modarm(nsamp - 1)
        ReDim rgon(nsamp - 1)
        ReDim rgoff(nsamp - 1)

        dst = {igbtloss, fwdloss, iviloss, ivdloss, onloss, offloss, rrloss,
               tigbt, tfwd, tcase, tfwdcase, tfin,
               tigbtmax, tfwdmax, tcasemax, tfinmax, tigbtmin, tfwdmin, tcasemin, tfinmin,
               fo, fc, ic, pf, modr, vcc, modarm, rgon, rgoff}

        For j = 0 To 28
            For i = 0 To nsamp - 1
                dst(j)(i) = src(j)(i * stepnum)
            Next
        Next

        ' The estimated-time display is reset once the calculation is done.
        Form1.Label79.Text = "0"

        ' Runs after every plotted array has reached its final length.
        graphparameterset()

        ' The header starts with the software name, the current time and the module name, followed
        ' by the inputs and the results.
        header = Form1.softname + vbCrLf
        header += Now.ToString + vbCrLf
        header += "module type" + vbTab
        header = header + data(0) + vbCrLf
        header += vbCrLf

        ' src follows the order fo, fc, ic, pf, modr, vcc, rgon, rgoff, modarm to match the labels
        ' and result boxes 0 to 8. Boxes 9 to 29 receive the computed values.
        itemlabels = {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9}
        src = {fo, fc, ic, pf, modr, vcc, rgon, rgoff, modarm}
        resultboxes = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8,
                       TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16,
                       TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox22, TextBox23, TextBox24,
                       TextBox25, TextBox26, TextBox27, TextBox28, TextBox29, TextBox30}

        If caltag <> 1 Then
            header = header + Form1.TabPage2.Text + vbCrLf

            ' Each input is written with its label. Every third item ends a header line, at i = 2,
            ' 5 and 8. The swept field shows the Variable text.
            For i = 0 To 8
                header = header + itemlabels(i).Text.Replace(vbCr, " ") + vbTab
                If caltag = 2 And i = blanknum Then
                    itemtext = msg(0)("Variable")
                Else
                    If Not i = 8 Then
                        ' Values are shown as stored, so fc shows its multiplied-by-1000 value.
                        itemtext = CStr(src(i)(0))
                    Else
                        ' The mode name is taken from msg(0)("mod._mode") split at "_", indexed by
                        ' modarm - 1. Example: modarm 2 selects the second name.
                        itemtext = msg(0)("mod._mode").Split(New Char() {"_"c})(CInt(src(i)(0)) - 1)
                    End If
                End If

                ' rgon and rgoff show N/A when the module has no numeric data(7).
                If (i = 6 Or i = 7) And Not IsNumeric(data(7)) Then
                    itemtext = "N/A"
                End If

                If i Mod 3 = 2 Then
                    header = header + itemtext + vbCrLf
                Else
                    header = header + itemtext + vbTab
                End If

                resultboxes(i).Text = itemtext

            Next
            header += vbCrLf
        Else
            ' In profile mode only rgon and rgoff are shown, taken from the first sample.
            For i = 6 To 7
                If IsNumeric(data(7)) Then
                    resultboxes(i).Text = CStr(src(i)(0))
                End If
            Next

        End If

        For i = 0 To 7
            If IsNumeric(resultboxes(i).Text) Then
                fval = CDbl(resultboxes(i).Text)
                ' Values below 0.001 or at 10000 and above get 2 digits, and all others 3, in the
                ' numdisp format.
                digits = IIf(fval < 0.001 Or fval >= 10000, 2, 3)
                resultboxes(i).Text = numdisp(fval, digits)
            End If
        Next

        ' A sweep's header adds only ta0, and only with the heatsink model. Its results are
        ' plotted, not listed.
        If caltag = 2 Then
            If calhsink Then
                header = header + Form1.Label57.Text + " [deg.C]" + vbTab
                header = header + CStr(ta0) + vbCrLf
            End If
        Else

            header = header + msg(0)("calc_result") + vbCrLf

            datlabels = {Label19, Label10, Label11, Label12, Label13, Label14, Label16, Label18,
                         Label20, Label21, Label22, Label23, Label24, Label25, Label26, Label27,
                         Label28, Label29, Label30, Label31, Label32}
            ReDim resvalue(20)

            '変数の設定
            If caltag = 1 And onlyavetemp = False Then
                ' With ripple available, the max entries use the tigbtmax-style arrays. Otherwise
                ' the means stand in for them, so each max equals the plain waveform's maximum.
                src = {igbtloss, igbtloss, iviloss, onloss, offloss, fwdloss, ivdloss, rrloss,
                       tigbtmax, tigbt, tigbtmax, tigbt, tfwdmax, tfwd, tfwdmax, tfwd,
                       tcasemax, tcase, tfinmax, tfin}
            Else
                src = {igbtloss, igbtloss, iviloss, onloss, offloss, fwdloss, ivdloss, rrloss,
                       tigbt, tigbt, tigbt, tigbt, tfwd, tfwd, tfwd, tfwd,
                       tcase, tcase, tfin, tfin}
            End If

            ' Entries 0, 8, 9, 12 and 13 get fresh arrays before being filled, so this does not
            ' overwrite igbtloss, tigbt or tfwd, which other entries still reference.
            ReDim src(0)(nsamp - 1)
            ReDim src(8)(nsamp - 1)
            ReDim src(9)(nsamp - 1)
            ReDim src(12)(nsamp - 1)
            ReDim src(13)(nsamp - 1)

            For j = 0 To nsamp - 1
                ' Entry 0 is the total loss. Entries 8 and 9 are the IGBT rise above tcase, from
                ' the max and mean arrays. Entries 12 and 13 are the FWD rise above tfwdcase.
                src(0)(j) = igbtloss(j) + fwdloss(j)
                src(8)(j) = src(10)(j) - tcase(j)
                src(9)(j) = src(11)(j) - tcase(j)
                src(12)(j) = src(14)(j) - tfwdcase(j)
                src(13)(j) = src(15)(j) - tfwdcase(j)
            Next

            For i = 0 To 19
                ' Even entries 8 to 18 take the maximum and all others the average. Example:
                ' resvalue(8) is the peak of tigbtmax minus tcase.
                If i = 8 Or i = 10 Or i = 12 Or i = 14 Or i = 16 Or i = 18 Then
                    resvalue(i) = maximum(src(i))
                Else
                    resvalue(i) = average(src(i))
                End If
            Next

            ' resvalue(20) carries ta0 so it appears with the case and fin results.
            resvalue(20) = ta0
            For i = 0 To 20
                digits = IIf(resvalue(i) < 0.001 Or resvalue(i) >= 10000, 2, 3)
                resultboxes(i + 9).Text = numdisp(resvalue(i), digits)

                header = header + datlabels(i).Text + vbTab
                header = header + CStr(resvalue(i)) + vbCr

                If i = 8 Then
                    header += "IGBT" + vbCr
                End If
                If i = 12 Then
                    header += "FWD" + vbCr
                End If

                ' Without the heatsink model, listing stops after entry 17, leaving out the fin
                ' values and ta0.
                If i = 17 And Not calhsink Then
                    Exit For
                End If
            Next

            'グループ１の設定
            header = header + GroupBox2.Text + vbCrLf

            For i = 0 To 7
                header = header + datlabels(i).Text + vbTab
                header = header + CStr(resvalue(i)) + vbTab
                ' The loss group breaks lines after entries 0, 4 and 7.
                If i = 0 Or i = 4 Or i = 7 Then
                    header += vbCrLf
                End If
            Next
            header += vbCrLf

            'グループ２(IGBT)の設定
            header = header + "IGBT" + GroupBox3.Text + vbCrLf

            For i = 8 To 11
                header = header + datlabels(i).Text + vbTab
                header = header + CStr(resvalue(i)) + vbTab
            Next
            header += vbCrLf
            '----------------------------------------------------------
            'グループ３(FWD)の設定
            header = header + "FWD" + GroupBox3.Text + vbCrLf
            For i = 12 To 15
                header = header + datlabels(i).Text + vbTab
                header = header + CStr(resvalue(i)) + vbTab
            Next
            header += vbCrLf

            '----------------------------------------------------------
            'グループ４の設定
            header = header + msg(0)("Tc_Ta") + vbCrLf
            For i = 16 To 20
                header = header + datlabels(i).Text + vbTab
                header = header + CStr(resvalue(i)) + vbTab
                ' The last group breaks lines after each odd entry and after ta0.
                If i Mod 2 = 1 Or i = 20 Then
                    header += vbCrLf
                End If
                If i = 17 And Not calhsink Then
                    Exit For
                End If
            Next
        End If

    End Sub

End Class
