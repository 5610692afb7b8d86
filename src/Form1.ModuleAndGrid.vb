' Keeps the module selection and the drive-condition grid of the main form in step with the flat
' `data` table, which holds ntype rows of ndatcolumn strings each. conditionlimit narrows five
' combo boxes to values that match the other selections. Picking a type in ComboBox5 sets index0
' to the start offset of that row, and every later lookup reads data(index0 + n). combobox5change
' fills labels, image and default boxes, then calls rthcalc, whose text writes trigger rthave.
' Grid edits go through dgvhandle and valuereset, and each cell change rebuilds drivecon for the
' Form4 window that TabPage4 opens.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ErrObject
Imports System.Threading


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the five combo boxes in order. A row counts for box i when, for every box k from 0
    ''' to 3 that has a selection, the row's column cobindex(k) equals that box's text; box 4 never
    ''' filters. Example: with "X" selected in box 0 and nothing in box 1, box 1 lists only the
    ''' values of rows whose column cobindex(0) is "X".
    ''' </summary>
    Private Sub conditionlimit()
        ' Taken before box 4 is cleared, so the end of the method can tell whether the type text
        ' changed.
        Dim prevtype As String = cob(4).Text '型名初期化
        For i = 0 To 4
            Dim tmptxt As String = cob(i).Text
            Dim matches As New List(Of String)
            ' Clearing the selection first makes box i's own filter inactive while its rows are
            ' scanned. Box i therefore lists every value that fits the other boxes, and boxes
            ' rebuilt later see its restored selection.
            cob(i).SelectedIndex = -1
            cob(i).Items.Clear()
            For j = 0 To ntype - 1
                Dim condition As Byte = 1
                For k = 0 To 3
                    If data(ndatcolumn * j + cobindex(k)) <> cob(k).Text And cob(k).SelectedIndex <> -1 Then condition = 0
                Next
                If condition = 1 Then
                    matches.Add(data(ndatcolumn * j + cobindex(i)))
                End If
            Next
            Dim numtag As Byte
            ' getdistinctlist is given 1 for boxes 2 and 3 and 0 for the others.
            If i = 2 Or i = 3 Then numtag = 1 Else numtag = 0
            If matches.Count <> 0 Then
                Dim distinct As SortedList = vbfunction.getdistinctlist(matches, numtag)
                With cob(i).Items
                    For t = 0 To distinct.Count - 1
                        .Add(distinct.GetByIndex(t))
                        ' Box 4 is never reselected here, so the type box comes back empty unless
                        ' the next step finds it has a single entry.
                        If tmptxt = distinct.GetByIndex(t) And i <> 4 Then cob(i).SelectedIndex = t
                    Next
                End With
            End If
        Next i

        ' When the filters leave exactly one type, that type is selected automatically.
        If cob(4).Items.Count = 1 Then cob(4).SelectedIndex = 0

        ' The warning needs a changed type text and an index0 (as last set by combobox5change)
        ' whose column 1 is not "V series". It also needs fsttag False and confidential 1.
        If cob(4).Text <> prevtype And (index0 <> -1 AndAlso data(index0 + 1) <> "V series") Then
            If fsttag = False And confidential = 1 Then MsgBox(msg(0).Item("warning") + data(index0) + msg(0).Item("notlatest"), MsgBoxStyle.Exclamation)
        End If
    End Sub


    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        combobox5change()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for changes made by the user, so the warning appears on
    ''' user picks and not on picks made in code.
    ''' </summary>
    Private Sub ComboBox5_Selectionchangecomitted(sender As Object, e As EventArgs) Handles ComboBox5.SelectionChangeCommitted
        combobox5change()
        If index0 <> -1 AndAlso data(index0 + 1) <> "V series" Then If fsttag = False And confidential = 1 Then MsgBox(msg(0).Item("warning") + data(index0) + msg(0).Item("notlatest"), MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Finds the row whose column 0 equals ComboBox5's text and sets index0 to row × ndatcolumn, or
    ''' -1 if none matches. Example: a match in row 3 with ndatcolumn 80 gives index0 240, so column
    ''' 5 is data(245).
    ''' </summary>
    Private Sub combobox5change()
        Dim defaults As String()
        Dim infolabel As Label()
        Dim inforows As Integer()
        Dim selectedtxt As String
        ' InStrRev finds the last separator and Left keeps up to and including it, so exedir ends
        ' with a separator.
        Dim exedir As String = Strings.Left(Application.ExecutablePath, InStrRev(Application.ExecutablePath, IO.Path.DirectorySeparatorChar))
        ' Slot 1 is the fallback image; slot 0 is filled later with the type's own image path.
        Dim noimg_array As String() = {"", exedir + "img" & IO.Path.DirectorySeparatorChar & "noimg.jpg"}
        Dim condboxes As TextBox()

        index0 = -1
        selectedtxt = ComboBox5.Text
        For i0 = 0 To ntype - 1
            If data(i0 * ndatcolumn) = selectedtxt Then
                index0 = ndatcolumn * i0
                Exit For
            End If
        Next i0

        infolabel = New Label() {Label58, Label59, Label60, Label61, Label62, Label63}
        ' Gives the column offset each label shows: Label58 to Label63 show columns 0, 1, 3, 4, 5
        ' and 2.
        inforows = New Integer() {0, 1, 3, 4, 5, 2}
        condboxes = New TextBox() {TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox24, TextBox25}


        ' With no matching row the combo is cleared and the labels show "-". The condition boxes
        ' and the grid are left as they were.
        If index0 = -1 Then
            ComboBox5.SelectedIndex = -1
            PictureBox1.ImageLocation = noimg_array(1)
            For i0 = 0 To 5
                infolabel(i0).Text = "-"
            Next i0

        Else
            ' Defaults for the ten condition boxes, in order: 60, 10, column 5 × 0.353 truncated
            ' by Int, 0.9, 1, columns 6, 7 and 8, then columns 7 and 8 again. Example: a column 5
            ' of "100" gives Int(35.3) = 35.
            defaults = New String() {60, 10, Int(data(index0 + 5) * 0.353), 0.9, 1, data(index0 + 6), data(index0 + 7), data(index0 + 8), data(index0 + 7), data(index0 + 8)}
            noimg_array(0) = exedir + "img" & IO.Path.DirectorySeparatorChar + data(index0 + 2) + ".jpg"
            ' The image file is named after column 2 of the row.
            If My.Computer.FileSystem.FileExists(noimg_array(0)) Then PictureBox1.ImageLocation = noimg_array(0) Else PictureBox1.ImageLocation = noimg_array(1)

            For t2 = 0 To 5
                infolabel(t2).Text = data(index0 + inforows(t2))
            Next t2

            For t1 = 0 To condboxes.Count - 1
                condboxes(t1).Text = defaults(t1)
            Next t1

            ' condboxes 6 to 9 are TextBox20, 21, 24 and 25. They show "N/A" and are locked when
            ' column 1 contains "IPM" or column 7 is not numeric; otherwise they stay editable
            ' with the defaults set above.
            For t3 = 6 To 9
                If InStr(data(index0 + 1), "IPM") <> 0 Or Not IsNumeric(data(index0 + 7)) Then
                    condboxes(t3).Text = "N/A"
                    condboxes(t3).ReadOnly = True
                Else
                    condboxes(t3).ReadOnly = False
                End If
            Next t3
            ' Selector index 180 gives the scale (1000 − 180 × 5) / 100 = 1 used by rthcalc and by
            ' the TextBox2 formula below.
            RadioButton6.Checked = True
            dud(0).SelectedIndex = 180
            dud(1).SelectedIndex = 180
            rthcalc()
            RadioButton13.Checked = True
            dud(3).SelectedIndex = 180
            ' Column 62 scaled by dud(3)'s factor; at index 180 the factor is 1, so TextBox2 shows
            ' column 62 unchanged.
            TextBox2.Text = data(index0 + 62) * (1000 - dud(3).SelectedIndex * 5) / 100
        End If

    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        ' Opens the menu at the centre of the clicked button, read through late binding on sender.
        ContextMenuStrip2.Show(sender, CInt(sender.width / 2), CInt(sender.height / 2))
    End Sub

    Private Sub GoToMaualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoToMaualToolStripMenuItem.Click
        MsgBox(msg(0).Item("manual_of_soft"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
    End Sub

    Private Sub PortalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PortalToolStripMenuItem.Click
        ' Label25's text must be an integer, because CInt uses it to choose the URL set in
        ' url(0)(0).
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("tech_portal"))
    End Sub

    Private Sub IGBTModuleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTModuleToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_app_manual"))
    End Sub

    Private Sub IGBTIPMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTIPMToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("ipm_app_manual"))
    End Sub

    Private Sub IGBTModuleUSeriesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTModuleUSeriesToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_u_app_manual"))
    End Sub

    Private Sub IGBTModuleSSeriesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTModuleSSeriesToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_s_app_manual"))
    End Sub

    Private Sub IGBTModuleU2SeriesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTModuleU2SeriesToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_u2_app_manual"))
    End Sub

    Private Sub IGBTModuleU41200VSeriesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTModuleU41200VSeriesToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_u4_1200_app_manual"))
    End Sub

    Private Sub IGBTModuleU41700VSeriesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IGBTModuleU41700VSeriesToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_u4_1700_app_manual"))
    End Sub

    Private Sub LatestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LatestToolStripMenuItem.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("sim_download"))
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        accessweb(url(0)(0)(CInt(Label25.Text)).Item("igbt_u_app_manual"))
        ' The message box appears after accessweb returns, so after the page has loaded or failed.
        MsgBox(msg(0).Item("mounting"), MsgBoxStyle.SystemModal)
    End Sub


    ''' <summary>
    ''' Opens the address in a new, visible Internet Explorer window through late-bound COM. Where
    ''' that COM class can't be created, the exception text is shown and no page opens.
    ''' </summary>
    Private Sub accessweb(weburl As String)
        Try
            Dim xApp As Object
            Dim xIE As Object

            xApp = CreateObject("Shell.Application")
            xIE = CreateObject("InternetExplorer.application")
            xIE.Visible = True
            xIE.Navigate(weburl)
            ' ReadyState 4 is the complete state. This loop blocks the UI thread until the page
            ' loads. A COM failure is shown in a message box.
            Do While xIE.ReadyState <> 4 : Thread.Sleep(100) : Loop
            Thread.Sleep(500)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Computes four values and four time constants. bfwm is column 4 × column 5 / 6000. Each value
    ''' is share(i) × (bfwm / 1.562269)^−0.96571 × the DomainUpDown1 scale. Example: when bfwm is
    ''' 1.562269 and the selector is at 180, the power term and the scale are both 1, so the values
    ''' equal the shares.
    ''' </summary>
    Private Sub rthcalc()
        ' The four shares add up to 0.999, so the sum rthave shows is 0.999 times the unsplit
        ' term.
        Dim rthshare As Double() = {0.006149523, 0.034030827, 0.625845127, 0.333974523}

        Dim rthvalue As Double() = New Double(3) {}
        Dim bfwm As Double

        Dim tthvalue As Double() = {1, 10, 50, 200}


        bfwm = data(index0 + 4) * data(index0 + 5) / 6000

        For i = 0 To 3
            rthvalue(i) = rthshare(i) * Math.Pow(bfwm / 1.562269, -0.96571) * (1000 - DomainUpDown1.SelectedIndex * 5) / 100
            ' The fixed constants 1, 10, 50 and 200 are scaled by DomainUpDown2, using the same
            ' (1000 − index × 5) / 100 rule.
            tthvalue(i) = tthvalue(i) * (1000 - DomainUpDown2.SelectedIndex * 5) / 100
        Next

        ' Each of these writes raises TextChanged and so runs rthave; TextBox3 holds the full
        ' total only after TextBox7 is written.
        TextBox4.Text = vbfunction.numdisp(rthvalue(0), 3)
        TextBox5.Text = vbfunction.numdisp(rthvalue(1), 3)
        TextBox6.Text = vbfunction.numdisp(rthvalue(2), 3)
        TextBox7.Text = vbfunction.numdisp(rthvalue(3), 3)
        TextBox8.Text = tthvalue(0)
        TextBox9.Text = tthvalue(1)
        TextBox10.Text = tthvalue(2)
        TextBox11.Text = tthvalue(3)
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        rthave()
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        rthave()
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        rthave()
    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        rthave()
    End Sub

    ''' <summary>
    ''' Shows in TextBox3 the sum of the four boxes, or blanks it if any box is not numeric. The sum
    ''' relies on VB converting each Text to Double when it is added.
    ''' </summary>
    Private Sub rthave()
        Dim rthh As Double
        Dim rthtxt As TextBox() = New TextBox() {TextBox4, TextBox5, TextBox6, TextBox7}
        For i1 = 0 To 3
            If Not IsNumeric(rthtxt(i1).Text) Then
                TextBox3.Text = ""
                Return
            End If
        Next

        rthh = 0
        For i2 = 0 To 3
            rthh = rthh + rthtxt(i2).Text
        Next
        TextBox3.Text = vbfunction.numdisp(rthh, 3)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If index0 = -1 Then
            MsgBox(msg(0).Item("select_mdl"), MsgBoxStyle.Critical)
            TabControl1.SelectedTab = TabPage1
            ComboBox5.Focus()
            Return
        End If

        ' caltag is set before Form2 is created: 2 with CheckBox1 checked, otherwise 0. Button19
        ' sets 1.
        If CheckBox1.Checked = True Then caltag = 2 Else caltag = 0
        Dim newform As New Form2
        newform.Owner = Me
        ' Form2 opens modeless and owned by this form, so Form1 stays usable.
        newform.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If index0 = -1 Then
            MsgBox(msg(0).Item("select_mdl"), MsgBoxStyle.Critical)
            TabControl1.SelectedTab = TabPage1
            ComboBox5.Focus()
            Return
        End If

        caltag = 1

        Dim newform As New Form2
        newform.Owner = Me
        newform.Show()
    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        valuereset(sender)
    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        valuereset(sender)
    End Sub

    ''' <summary>
    ''' Numbers column 0 from 1 and blanks column 1 of the last row. It also forces column 1 of row
    ''' 0 to "0" and makes it read-only. Example: with three rows, column 0 reads 1, 2, 3 and row 2
    ''' has no time.
    ''' </summary>
    Private Sub valuereset(sender As DataGridView)
        ' Mono empties the grid for a moment when it creates the grid's window.
        If sender.Rows.Count = 0 Then Return
        For i = 0 To sender.Rows.Count - 1
            sender(0, i).Value = i + 1
        Next
        sender(1, sender.Rows.Count - 1).Value = ""
        sender(1, 0).Value = "0"
        sender(1, 0).ReadOnly = True
    End Sub

    Private Sub Insertdefault_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If index0 = -1 Then
            MsgBox(msg(0).Item("select_mdl"), MsgBoxStyle.Critical)
            TabControl1.SelectedTab = TabPage1
            ComboBox5.Focus()
            Return
        End If

        Dim defaultdatall As String()
        Dim issinglerow As Boolean
        ' Seven defaults for columns 2 to 8. The first six follow the rule combobox5change uses,
        ' and the last is 3.
        defaultdatall = New String() {60, 10, Int(data(index0 + 5) * 0.353), 0.9, 1, data(index0 + 6), 3}
        issinglerow = False

        ' A grid of two rows whose row 0 has columns 2 to 7 empty is filled in place rather than
        ' given a new row.
        If dgv.RowCount = 2 Then
            issinglerow = True
            For t1 = 2 To 7
                If dgv(t1, 0).Value <> "" Then issinglerow = False
            Next
        End If

        ' The selection is saved before Rows.Add and restored afterwards, because the code clears
        ' the selection after adding the row.
        Dim currentselected = dgvhandle.getselectedcells(dgv)
        If issinglerow = False Then
            dgv.Rows.Add()
            dgv.ClearSelection()
            dgvhandle.reselectcells(currentselected, dgv)
        End If

        For t2 = 2 To 8
            ' RowCount − 2 is the row just before the last one, which is where the defaults go.
            dgv(t2, dgv.RowCount - 2).Value = defaultdatall(t2 - 2)
        Next
        ' valuereset locks only row 0's time cell; row 1's time cell is made editable here.
        dgv(1, 1).ReadOnly = False
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If (e.Modifiers And Keys.Control) = Keys.Control And e.KeyValue = Keys.C Then
            'copy
            Dim copycells = dgvhandle.getselectedcells(dgv)
            If copycells(0).Count = 0 Then Return
            copyrange = copycells
            ' Copy and cut store the selection in copyrange and put the grid text on the
            ' clipboard; they differ only in the closing Chr(17) or Chr(18).
            Clipboard.SetDataObject(dgvhandle.copytoclip(copycells, dgv) + Chr(17))
        ElseIf (e.Modifiers And Keys.Control) = Keys.Control And e.KeyValue = Keys.X Then
            'cut
            Dim copycells = dgvhandle.getselectedcells(dgv)
            If copycells(0).Count = 0 Then Return
            copyrange = copycells
            Clipboard.SetDataObject(dgvhandle.copytoclip(copycells, dgv) + Chr(18))
        ElseIf (e.Modifiers And Keys.Control) = Keys.Control And e.KeyValue = Keys.V Then
            'paste
            dgvhandle.Paste(copyrange, dgv)
            valuereset(dgv)
        ElseIf e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            ' Delete and Backspace blank the selected cells rather than removing rows.
            Clear()
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        Dim copycells = dgvhandle.getselectedcells(dgv)
        If copycells(0).Count = 0 Then Return
        copyrange = copycells
        Clipboard.SetDataObject(dgvhandle.copytoclip(copycells, dgv) + Chr(17))
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        Dim copycells = dgvhandle.getselectedcells(dgv)
        If copycells(0).Count = 0 Then Return
        copyrange = copycells
        Clipboard.SetDataObject(dgvhandle.copytoclip(copycells, dgv) + Chr(18))
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        dgvhandle.Paste(copyrange, dgv)
        valuereset(dgv)
    End Sub

    Private Sub InsertToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertToolStripMenuItem.Click
        Dim copyrangeS = dgvhandle.getselectedcells(dgv)
        ' The insert is skipped when element (2)(4) of the selection descriptor is 1. When element
        ' (2)(2) is 0, the time cell of row (2)(3) + 1 is made editable.
        If copyrangeS(2)(4) = 1 Then Return
        dgvhandle.insert(copyrangeS, dgv)
        If copyrangeS(2)(2) = 0 Then dgv(1, copyrangeS(2)(3) + 1).ReadOnly = False
    End Sub

    Private Sub InsertCopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertCopyToolStripMenuItem.Click
        Dim copyrangeS = dgvhandle.getselectedcells(dgv)
        If copyrangeS(2)(4) = 1 Then Return
        ' rowdiff counts the rows insertcopy added. If it added exactly one, rowdiff becomes the
        ' height of the copied range; example: a copyrange spanning rows 2 to 4 gives 3.
        Dim rowdiff As Integer = -dgv.RowCount
        dgvhandle.insertcopy(copyrange, copyrangeS, dgv)
        rowdiff += dgv.RowCount
        If rowdiff = 1 Then rowdiff = copyrange(2)(3) - copyrange(2)(2) + 1
        If copyrangeS(2)(2) = 0 Then dgv(1, rowdiff).ReadOnly = False
        valuereset(dgv)
    End Sub

    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Blanks every selected cell. valuereset then rewrites the row numbers and row 0's "0", so
    ''' those cells never stay blank.
    ''' </summary>
    Private Sub Clear()
        For Each cell As DataGridViewCell In dgv.SelectedCells
            cell.Value = ""
        Next
        valuereset(dgv)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim copyrangeS = dgvhandle.getselectedcells(dgv)
        dgvhandle.delete(copyrangeS, dgv)
    End Sub

    Private Sub delete_all_datagridview1(sender As Object, e As EventArgs) Handles Button20.Click
        ' Selecting every cell first makes delete act on the whole grid.
        dgv.SelectAll()
        Dim copyrangeS = dgvhandle.getselectedcells(dgv)
        dgvhandle.delete(copyrangeS, dgv)
    End Sub


    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        ' Where the grid's row for new records drops the values set in it (Mono), a fresh grid gets
        ' a first row of its own, which RowsAdded numbers and starts at time 0.
        If dgv.Rows(0).IsNewRow AndAlso dgv(1, 0).Value Is Nothing Then dgv.Rows.Add()
        ' Any earlier Form4 is disposed before a new one is made. An error, such as f4 not yet
        ' existing, is ignored.
        Try
            f4.Dispose()
        Catch
        End Try
        f4 = New Form4
        f4.StartPosition = FormStartPosition.Manual
        Dim screenw As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim screenh As Integer = Screen.PrimaryScreen.WorkingArea.Height
        ' Form4 goes on the side of the screen with more room: right of this form if its centre is
        ' in the left half, otherwise left. It is bottom-aligned with this form if this form's
        ' centre is in the top half, otherwise top-aligned.
        If Me.Left + Me.Width / 2 < screenw / 2 Then
            If Me.Top + Me.Height / 2 < screenh / 2 Then
                f4.Left = Me.Left + Me.Width
                f4.Top = Me.Top + Me.Height - f4.Height
            Else
                f4.Left = Me.Left + Me.Width
                f4.Top = Me.Top
            End If
            If f4.Left > screenw - f4.Width Then
                ' When Form4 would go off-screen, its width becomes the leftover width held
                ' between 210 and 400, and this form moves to the edge. Example: on a 1920-wide
                ' screen with a 1600-wide form, Form4 is 320 wide at x 1600 and this form is at x
                ' 0.
                f4.Width = Math.Min(400, Math.Max(210, screenw - Me.Width))
                f4.Left = Me.Width
                Me.Left = 0
            End If
        Else
            If Me.Top + Me.Height / 2 < Screen.PrimaryScreen.WorkingArea.Height / 2 Then
                f4.Left = Me.Left - f4.Width
                f4.Top = Me.Top + Me.Height - f4.Height
            Else
                f4.Left = Me.Left - f4.Width
                f4.Top = Me.Top
            End If
            If f4.Left < 0 Then
                f4.Width = Math.Min(400, Math.Max(210, screenw - Me.Width))
                f4.Left = 0
                Me.Left = f4.Width
            End If
        End If
        f4.Show()
    End Sub

    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        ' Moving to the first or second tab closes the Form4 window.
        f4.Dispose()
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        f4.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds drivecon as eight arrays, one per grid column 1 to 8. A row is taken only when
    ''' column 1 is numeric and not less than the latest time already taken. Example: times 0, 5, 3,
    ''' 8 keep the rows with 0, 5 and 8. Form4 is then repainted.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim driveconnew As List(Of String)() = New List(Of String)(7) {}
        Dim rc = DataGridView1.RowCount
        Dim t As Double = -1

        For i = 0 To 7
            driveconnew(i) = New List(Of String)
        Next
        For r = 0 To rc - 1
            If IsNumeric(DataGridView1(1, r).Value) Then
                If t <= DataGridView1(1, r).Value Then
                    t = DataGridView1(1, r).Value
                    For c = 0 To 7
                        driveconnew(c).Add(DataGridView1(c + 1, r).Value)
                    Next
                End If
            End If
        Next

        For i = 0 To 7
            drivecon(i) = driveconnew(i).ToArray
        Next

        f4.Refresh()
    End Sub

    ''' <summary>
    ''' Each of the three radio buttons calls modrangecap on every change of its checked state, both
    ''' when it is checked and when it is cleared.
    ''' </summary>
    Private Sub button_DC_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        modrangecap()
    End Sub

    Private Sub button_2arm_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        modrangecap()
    End Sub

    Private Sub button_3arm_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        modrangecap()
    End Sub


End Class
