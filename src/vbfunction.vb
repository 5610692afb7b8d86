''' <summary>
''' Shared helpers for a Windows Forms program: number handling, localized control text, and text
''' files guarded by a header or by a character permutation. specifycontrol gathers a form's
''' controls and menu items and arranges them by Form1's name tables. languagechange then fills
''' their texts, tooltips, messages and grid headers for one language. filesave and fileload wrap
''' the file dialogs and return status-coded ArrayLists, writing or checking the header from
''' checkerwrite and filecheck. crrandomdata and decode are inverses that rebuild the same fixed
''' permutations from crrandom.
''' </summary>
Public Class vbfunction
    ''' <summary>
    ''' Normalizes numeric text by a round trip through Double, so "1.50" becomes "1.5". Non-numeric
    ''' text is returned unchanged.
    ''' </summary>
    Public Shared Function changetonum(ByVal x As String) As String
        If IsNumeric(x) Then
            changetonum = CStr(CDbl(x))
        Else
            changetonum = x
        End If
    End Function
    ''' <summary>
    ''' Replaces every separator of one kind with the other, so grouping separators change too. This
    ''' happens only when the current culture accepts x as numeric.
    ''' </summary>
    Public Shared Function changetoeachregion(ByVal x As String, ByVal decdot As Boolean) As String
        If IsNumeric(x) Then
            If decdot = True Then
                changetoeachregion = x.Replace(",", ".")
            Else
                changetoeachregion = x.Replace(".", ",")
            End If
        Else
            changetoeachregion = x
        End If
    End Function
    ''' <summary>
    ''' Returns control(k)(l) as the object whose Name equals Form1.allctrname(k)(nform)(l). Each
    ''' created caption label is appended to the caller's newlb list.
    ''' </summary>
    Public Shared Function specifycontrol(ByVal f As Form, ByRef newlb As List(Of Label), ByVal nform As Integer, ByVal ctms As ContextMenuStrip()) As Object()()
        Dim i As Integer
        Dim listallc As New ArrayList
        ' The form itself comes first, then all nested controls depth-first.
        listallc.AddRange(GetAllControls(f))
        Dim llb As Label
        Dim k, l, m As Integer
        For i = 0 To listallc.Count - 1
            ' The loop bound is fixed at the start, so labels appended below are not revisited.
            If InStr(listallc(i).Name, "GroupBox") <> 0 Then
                newlb.Add(New Label)
                llb = newlb.Last
                listallc(i).Controls.Add(llb)
                llb.BackColor = Color.Transparent
                ' Drops the first 8 characters of the group box name, so "GroupBox3" yields
                ' "GroupBoxText3".
                llb.Name = "GroupBoxText" + _
                    Microsoft.VisualBasic.Right(CStr(listallc(i).Name), Len(listallc(i).Name) - 8)
                llb.AutoSize = True
                ' Pins the height to its current value, so AutoSize only changes the width.
                llb.MaximumSize = New Size(0, llb.Height)
                llb.MinimumSize = New Size(0, llb.Height)
                llb.Left = 6
                llb.BorderStyle = BorderStyle.None
                listallc.Add(llb)
            End If
        Next
        Dim cm As ContextMenuStrip
        Dim omi As ToolStripMenuItem
        ' Menu items are outside the Controls tree, so each context menu's items and nested
        ' drop-downs are added for matching.
        For Each cm In ctms
            For Each omi In cm.Items
                listallc.AddRange(GetAllToolStripMenuItems(omi))
            Next
        Next
        Dim control(Form1.confidential - 1)() As Object
        For k = 0 To Form1.confidential - 1
            ReDim control(k)(Form1.allctrname(k)(nform).Count - 1)
            For l = 0 To Form1.allctrname(k)(nform).Count - 1
                For m = 0 To listallc.Count - 1
                    ' A name with no match leaves Nothing, and with several matches the last one
                    ' wins.
                    If Form1.allctrname(k)(nform)(l) = listallc(m).Name Then
                        control(k)(l) = listallc(m)
                    End If
                Next
            Next
        Next
        specifycontrol = control
    End Function
    ''' <summary>
    ''' Control(m)(n), ctrtext(m)(n), tips(m)(n) and Form1.allctrmv(m)(nform)(n) must line up by
    ''' position n. Members are reached by late binding on Object.
    ''' </summary>
    Public Shared Sub languagechange(ByVal f As Form, ByVal Control As Object()(), ByRef dgv As DataGridView, ByRef msg As Dictionary(Of String, String)(), _
                                     ByRef ctrtext As String()(), ByRef tips As String()(), ByVal tt As ToolTip, ByVal nlang As Integer, ByVal nform As Integer)
        Dim m, n As Integer
        Dim h, w As Double
        For m = 0 To Form1.confidential - 1
            ' The dictionary is rebuilt on each call, and Add throws if a message name repeats.
            msg(m) = New Dictionary(Of String, String)
            For n = 0 To Form1.allmsg(m)(nform)(0).Count - 1
                msg(m).Add(Form1.allmsgname(m)(nform)(n), Form1.allmsg(m)(nform)(nlang)(n))
            Next
            ctrtext(m) = Form1.allctrtext(m)(nform)(nlang)
            tips(m) = Form1.alltips(m)(nform)(nlang)
            For n = 0 To Control(m).Count - 1
                ' For flagged controls, the size is saved before the text changes so the centre
                ' can be kept.
                If Form1.allctrmv(m)(nform)(n) = True Then w = Control(m)(n).width : h = Control(m)(n).height
                If ctrtext(m)(n) <> "" Then Control(m)(n).text = ctrtext(m)(n)
                ' The control moves by half the size change: a width going from 100 to 120 gives
                ' left += -10.
                If Form1.allctrmv(m)(nform)(n) = True Then Control(m)(n).left += (w - Control(m)(n).width) / 2 : Control(m)(n).top += (h - Control(m)(n).height) / 2
                If tips(m)(n) <> "" Then
                    ' Menu items carry their own ToolTipText, and other controls use the shared
                    ' ToolTip.
                    If Control(m)(n).name.Contains("ToolStripMenu") Then
                        Control(m)(n).tooltiptext = tips(m)(n)
                    Else
                        tt.SetToolTip(Control(m)(n), tips(m)(n))
                    End If
                End If
                ' A name such as "xHeaderText" sets the header of grid column "x", with CR and LF
                ' trimmed from the ends.
                If Control(m)(n).name.contains("HeaderText") = True Then dgv.Columns(Control(m)(n).name.replace("HeaderText", "")).HeaderText = ctrtext(m)(n).Trim(vbCrLf.ToCharArray())
            Next n
        Next m
    End Sub

    ''' <summary>
    ''' With numtag nonzero, a non-numeric entry makes CDbl throw. String keys sort "10" before "9",
    ''' and numeric keys sort 9 before 10.
    ''' </summary>
    Public Shared Function getdistinctlist(ByVal aa As List(Of String), ByVal numtag As Byte) As SortedList
        ' numtag = 0: the key is the string itself. Otherwise the key is its numeric value.
        Dim listln, i, j, k, flag As Integer
        Dim values As New SortedList
        listln = aa.Count()
        flag = 0
        i = -1
        For j = 0 To listln - 1
            flag = 0
            ' i is the index of the last key added, so this loop scans every stored key.
            For k = 0 To i
                If values.GetKey(k) = aa(j) Then
                    flag = 1
                    Exit For
                End If
            Next
            If flag = 0 Then
                i = i + 1
                If numtag = 0 Then
                    values.Add(aa(j), aa(j))
                Else
                    values.Add(CDbl(aa(j)), aa(j))
                End If
            End If
        Next j
        getdistinctlist = values
    End Function
    ''' <summary>
    ''' Returns 0 for accepted, 1 for empty, 2 for non-numeric and 3 for out of range. Index 3
    ''' accepts anything, and index 2 accepts any non-empty text. Index 1 skips the range check, and
    ''' other indexes need lowlim to uplim inclusive. For example, "5" with limits 0 and 3 gives 3.
    ''' </summary>
    Public Shared Function dataread(ByVal value As String, ByVal lowlim As Double, ByVal uplim As Double, ByVal index As Integer) As Integer
        If index = 3 Then
            dataread = 0
            Exit Function
        End If
        If Not IsNumeric(value) Then
            If value = "" Then
                dataread = 1
            ElseIf index = 2 Then
                dataread = 0
            Else
                dataread = 2
            End If
        ElseIf index = 1 Or index = 2 Then
            dataread = 0
        Else
            If CDbl(value) < lowlim Or uplim < CDbl(value) Then
                dataread = 3
            Else
                dataread = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Keeps digit digits after the leading significant digit. Values from 0.001 up to 10000 are
    ''' rounded plainly, other values use scientific notation, and zero gives "0".
    ''' </summary>
    Public Shared Function numdisp(ByVal data As Double, ByVal digit As Integer) As String
        Dim datafold As Integer
        If data <> 0 Then
            ' Int floors, so datafold is the decimal exponent: 123.4 gives 2 and 0.05 gives -2.
            datafold = Int(Math.Log10(Math.Abs(data)))
        Else
            numdisp = "0"
            Exit Function
        End If
        If Math.Abs(data) >= 10000 Or Math.Abs(data) < 0.001 Then
            Dim formatT As String = ""
            ' For example, digit 2 builds "0.#0E-0", and each further digit adds one "#".
            If digit = 0 Then
                formatT = "0E-0"
            ElseIf digit = 1 Then
                formatT = "0.0E-0"
            ElseIf digit > 1 Then
                formatT = "0."
                For i As Integer = 0 To digit - 2
                    formatT = formatT + "#"
                Next
                formatT = formatT + "0E-0"
            End If
            numdisp = Format(data, formatT)
        Else
            ' For 123.456 with digit 2, the value scales to 1.23456, rounds to 1.23, then scales
            ' back to 123. The Double is converted to String on return.
            numdisp = Math.Round(data * Math.Pow(10, -datafold), digit) * Math.Pow(10, datafold)
        End If
    End Function
    Public Shared Function GetAllControls _
   (ByVal top As Control) As ArrayList
        Dim allc As New ArrayList
        allc.Add(top)
        For Each c As Control In top.Controls
            allc.AddRange(GetAllControls(c))
        Next
        Return allc
    End Function
    ''' <summary>
    ''' Depth-first walk over a menu item and all its drop-down descendants, parent first.
    ''' </summary>
    Public Shared Function GetAllToolStripMenuItems(ByVal top As ToolStripMenuItem) As List(Of ToolStripMenuItem)
        Dim allc As New List(Of ToolStripMenuItem)
        allc.Add(top)
        For Each tsmi As ToolStripMenuItem In top.DropDownItems
            allc.AddRange(GetAllToolStripMenuItems(tsmi))
        Next
        Return allc
    End Function
    ''' <summary>
    ''' Writes the four-line header that filecheck reads, so it must come before any data.
    ''' </summary>
    Public Shared Sub checkerwrite(ByRef tw As System.IO.TextWriter, ByVal softname As String)
        tw.WriteLine(softname)
        tw.WriteLine("this line is for confirmation. 3.141519265")
        tw.WriteLine("this line is for confirmation. 2.718281828")
        tw.WriteLine("this line is for confirmation. e^(i*pi)=-1")
    End Sub
    ''' <summary>
    ''' Returns True when any of the next four lines lacks its expected text, so True means failure.
    ''' A line past the end of the file counts as missing.
    ''' </summary>
    Public Shared Function filecheck(ByVal tr As System.IO.TextReader, ByVal softname As String) As Boolean
        Dim bcheck As Byte = 0
        If InStr(tr.ReadLine(), softname) = 0 Then bcheck = 255 'InStr=0 means fail to find
        If InStr(tr.ReadLine(), "this line is for confirmation. 3.141519265") = 0 Then bcheck = 255 'InStr=0 means fail to find
        If InStr(tr.ReadLine(), "this line is for confirmation. 2.718281828") = 0 Then bcheck = 255 'InStr=0 means fail to find
        If InStr(tr.ReadLine(), "this line is for confirmation. e^(i*pi)=-1") = 0 Then bcheck = 255 'InStr=0 means fail to find
        filecheck = (bcheck <> 0)
    End Function
    ''' <summary>
    ''' Index 0 holds the status: 1 means cancelled. 0 is followed by the name and an open
    ''' TextWriter for the caller to close. 2 is followed by the name after a failed open. An
    ''' existing file is overwritten.
    ''' </summary>
    Public Shared Function filesave(ByVal type As String, ByVal file As String, ByVal dir As String, ByVal softname As String) As ArrayList
        Dim ret As New ArrayList
        Dim dlg As New SaveFileDialog
        Dim tw As System.IO.TextWriter
        dlg.Filter = type
        dlg.InitialDirectory = dir
        If file <> "" Then dlg.FileName = file
        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            ret.Add(1)
            filesave = ret
            Exit Function
        End If
        Try
            tw = My.Computer.FileSystem.OpenTextFileWriter(dlg.FileName, False, System.Text.Encoding.Default)
            If softname <> "" Then Call checkerwrite(tw, softname)
            ret.Add(0)
            ret.Add(dlg.FileName)
            ret.Add(tw)
            filesave = ret
        Catch ex As Exception
            ret.Add(2)
            ret.Add(dlg.FileName)
            filesave = ret
        End Try
    End Function
    ''' <summary>
    ''' Index 0 holds the status: 1 means cancelled and 2 means an exception. 3 means a header
    ''' mismatch, and the reader is already closed. 0 is followed by the name and an open
    ''' TextReader.
    ''' </summary>
    Public Shared Function fileload(ByVal type As String, ByVal file As String, ByVal dir As String, ByVal softname As String) As ArrayList
        Dim ret As New ArrayList
        Dim dlg As New OpenFileDialog
        Dim tr As System.IO.TextReader
        dlg.Filter = type
        dlg.InitialDirectory = dir
        If file <> "" Then dlg.FileName = file
        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            ret.Add(1)
            fileload = ret
            Exit Function
        End If
        Try
            tr = My.Computer.FileSystem.OpenTextFileReader(dlg.FileName, System.Text.Encoding.Default)
            If softname <> "" Then
                If filecheck(tr, softname) = True Then
                    tr.Close()
                    ret.Add(3)
                    ret.Add(dlg.FileName)
                    fileload = ret
                    Exit Function
                End If
            End If
            ' After a header check, the reader sits just past the header, so the caller sees only
            ' data lines.
            ret.Add(0)
            ret.Add(dlg.FileName)
            ret.Add(tr)
            fileload = ret
        Catch ex As Exception
            ret.Add(2)
            ret.Add(dlg.FileName)
            fileload = ret
        End Try
    End Function
    ''' <summary>
    ''' Retries the read-only open for as long as the user picks Retry. Cancel shows a critical
    ''' message and returns Nothing. err_msg needs at least three entries.
    ''' </summary>
    Public Shared Function fscheck(ByVal filename As String, ByVal err_msg() As String) As System.IO.FileStream
        Dim fs As System.IO.FileStream = Nothing
        Dim doagain As Boolean = False
        Do
            Try
                fs = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
                doagain = True
            Catch
                If MsgBox(err_msg(0) + filename + err_msg(1), MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then
                    MsgBox(err_msg(2) + (filename), MsgBoxStyle.Critical)
                    Return Nothing
                End If
            End Try
        Loop Until doagain = True
        Return fs
    End Function
    ''' <summary>
    ''' Inverse of crrandomdata. It maps each character back, splits fields at code 60, then
    ''' restores the field order. The field count comes from the separators, and the permutation is
    ''' rebuilt from that count.
    ''' </summary>
    Public Shared Function decode(ByVal mpara As String) As String()
        Dim keyWord(96 - 1) As Integer
        Dim datasize As Integer = Len(mpara)
        Dim i, tmpC As Integer
        Dim data As String = ""
        Dim numW As Integer, op() As Integer
        Dim sortValue(), sort() As Integer
        Dim cr As Integer()()
        Dim valuep(), valuei(126), sorti(126), rdata(126) As Integer
        Dim addarycount As Integer = -1
        Dim resultrudata() As String
        Dim rudata() As String
        Dim dvalue((1024 - 1)) As Byte

        cr = crrandom(96)
        valuep = cr(0) : sortValue = cr(1)
        keyWord(0) = 9 : valuei(9) = 0
        For i = 32 To 126
            valuei(i) = i - 31 : keyWord(i - 31) = i
        Next
        ' sorti maps a code to its encoded code, and rdata is the inverse map, filled in the same
        ' pass.
        For i = 0 To 95
            sorti(keyWord(i)) = keyWord(valuep(i)) : rdata(keyWord(valuep(i))) = keyWord(i)
        Next

        For i = 0 To datasize - 1 Step 1
            tmpC = Asc(mpara.Chars(i))
            ' Code 60 ends a field instead of being translated.
            If tmpC = 60 Then
                addarycount = addarycount + 1
                ReDim Preserve resultrudata(addarycount)
                resultrudata(addarycount) = data : data = ""
            Else
                data = data + Chr(rdata(tmpC))
            End If
        Next
        ' The last field has no trailing separator, so it is stored here.
        addarycount = addarycount + 1
        ReDim Preserve resultrudata(addarycount)
        resultrudata(addarycount) = data
        numW = addarycount + 1
        cr = crrandom(numW)
        op = cr(0) : sort = cr(1)
        ReDim rudata(numW - 1)
        ' Position p holds field op(p), and sort inverts op, so sort(i) locates original field i.
        For i = 0 To numW - 1
            rudata(i) = resultrudata(sort(i))
        Next
        Return rudata
    End Function
    ''' <summary>
    ''' Writes the fields in permuted order, with characters translated by sorti and fields
    ''' separated by code 60. Returns False only when the file cannot be created.
    ''' </summary>
    Public Shared Function crrandomdata(ByVal data() As String, ByVal filename As String) As Boolean
        Dim fs As System.IO.FileStream = Nothing
        Try
            fs = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
        Catch ex As Exception
            crrandomdata = False : Exit Function
        End Try
        Dim numW As Integer = data.Count
        Dim i, j As Integer
        Dim alpha As Integer
        Dim op, sort As Integer()
        Dim cr As Integer()()
        cr = crrandom(numW)
        op = cr(0) : sort = cr(1)
        Dim valuep(), sortValue(), valuei(126), sorti(126), rdata(126) As Integer
        Dim keyWord(96 - 1) As Integer
        cr = crrandom(96)
        valuep = cr(0) : sortValue = cr(1)
        keyWord(0) = 9 : valuei(9) = 0
        For i = 32 To 126
            valuei(i) = i - 31
            keyWord(i - 31) = i
        Next
        For i = 0 To 95
            sorti(keyWord(i)) = keyWord(valuep(i)) : rdata(keyWord(valuep(i))) = keyWord(i)
        Next
        Dim wdata((1024 - 1)) As Byte
        Dim cwp As Integer = 0
        Dim fieldtext As String
        For i = 0 To numW - 1
            fieldtext = data(op(i))
            For j = 0 To fieldtext.Length - 1
                alpha = Asc(fieldtext.Chars(j))
                ' Bytes go through a 1024-byte buffer, which is written out whenever it fills and
                ' once more at the end.
                wdata(cwp) = sorti(alpha)
                cwp += 1

                If cwp > (1024 - 1) Then
                    cwp = 0
                    fs.Write(wdata, 0, 1024)
                End If
            Next
            ' No separator follows the last field, which matches how decode reads the text after
            ' the final separator.
            If i <> numW - 1 Then
                wdata(cwp) = 60
                cwp += 1
                If cwp > (1024 - 1) Then
                    cwp = 0
                    fs.Write(wdata, 0, 1024)
                End If
            End If
        Next
        If cwp <> 0 Then fs.Write(wdata, 0, cwp)
        fs.Close()
        Return True
    End Function
    ''' <summary>
    ''' Returns a fixed permutation of 0 to n-1 and its inverse, the same on every call with the
    ''' same n. op(0) orders indices by ascending sin((i+1)*10), and op(1)(v) is v's position in
    ''' op(0). For n = 3 the sines are about -0.544, 0.913 and -0.988, giving op(0) = {2, 0, 1} and
    ''' op(1) = {1, 2, 0}.
    ''' </summary>
    Public Shared Function crrandom(ByVal n As Integer) As Integer()()
        Dim numW As Integer = n
        Dim minval As Double
        Dim numalloc, tempdata, numchange, datamove As Integer
        Dim count(numW - 1) As Double
        Dim op(1)() As Integer
        Dim op1(numW - 1) As Integer
        op(0) = op1
        Dim op2(numW - 1) As Integer
        op(1) = op2
        For numalloc = 0 To numW - 1
            count(numalloc) = Math.Round(Math.Sin((numalloc + 1) * 10), 12)
            op(0)(numalloc) = numalloc
        Next numalloc
        For numalloc = 0 To numW - 1
            ' 2 exceeds any sine, so the first remaining candidate always sets numchange. Strict <
            ' keeps the earlier index on ties.
            minval = 2

            numchange = -1
            For datamove = numalloc To numW - 1
                If count(op(0)(datamove)) < minval Then
                    minval = count(op(0)(datamove))
                    numchange = datamove
                End If
            Next datamove
            tempdata = op(0)(numalloc)
            op(0)(numalloc) = op(0)(numchange)
            op(0)(numchange) = tempdata
        Next numalloc

        ' A linear search for each value builds the inverse permutation.
        For numalloc = 0 To numW - 1
            datamove = 0
            Do While True
                If (op(0)(datamove) = numalloc) Then Exit Do
                datamove = datamove + 1
            Loop
            op(1)(numalloc) = datamove
        Next numalloc
        Return op
    End Function
    ''' <summary>
    ''' Array overload with the same keys, duplicate skipping and ordering as the List version.
    ''' </summary>
    Public Shared Function getdistinctlist(ByVal aa() As String, ByVal numtag As Byte) As SortedList
        ' numtag = 0: the key is the string itself. Otherwise the key is its numeric value.
        Dim listln, i, j, k, flag As Integer
        Dim values As New SortedList
        listln = aa.Count()
        flag = 0
        i = -1
        For j = 0 To listln - 1
            flag = 0
            For k = 0 To i
                If values.GetKey(k) = aa(j) Then
                    flag = 1
                    Exit For
                End If
            Next
            If flag = 0 Then
                i = i + 1
                If numtag = 0 Then
                    values.Add(aa(j), aa(j))
                Else
                    values.Add(CDbl(aa(j)), aa(j))
                End If
            End If
        Next j
        getdistinctlist = values
    End Function

End Class
