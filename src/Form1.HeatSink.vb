' Partial Form1 code that restores saved loss conditions from an .sv3 file, opens a Form8 web
' lookup on a separate thread, and switches input boxes between manual entry and computed values.
' The handlers share some form state. While fsttag is True, recalculation and layout work is
' skipped. An index0 of -1 means no entry is selected. Otherwise index0 is an offset into data,
' whose item 62 places further on is used to compute TextBox2.
Imports System.Windows.Forms
Imports System.IO
Imports System.Math
Imports System.Linq
Imports Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim lb2 As Label
    Public data() As String

#Region "発電損失処理"

    '-----------------------------------------------------------------
    '動特性ロード
    '-----------------------------------------------------------------

    Private Sub dynamic_load_condition_load_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' fileload returns an array whose item 0 is a status code, item 1 the chosen path and item
        ' 2 an open reader; status 1 ends the handler silently, and 2 or 3 show an error.
        Dim target = vbfunction.fileload("binary(*.sv3)|*.sv3", "", svfolder, softname)
        If target(0) = 1 Then
            Exit Sub
        Else
            ' Keeps only the folder part of the chosen path, without its trailing separator, so
            ' the next dialog opens there.
            svfolder = Strings.Left(target(1), InStrRev(target(1), IO.Path.DirectorySeparatorChar) - 1)


            Dim cap As String = msg(0)("fileload_error0") & target(1)
            If target(0) = 2 Then
                MsgBox(cap + msg(0)("fileload_error1"), MsgBoxStyle.Critical)
                Exit Sub
            ElseIf target(0) = 3 Then
                MsgBox(cap + msg(0)("fileload_error2"), MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The reads must follow the file's layout: four radio states, four text values, one
            ' selected index for dud(2), a row count, then the grid cells.
            Dim file As TextReader = target(2)
            Dim i As Integer
            Dim rad0() As RadioButton = {RadioButton7, RadioButton8, RadioButton9, RadioButton10}
            For i = 0 To rad0.Count - 1
                ' Each line is converted implicitly from its text to Boolean, so the file must
                ' hold values such as True or False here.
                rad0(i).Checked = file.ReadLine
            Next
            Dim box0() As TextBox = {TextBox23, TextBox24, TextBox25, TextBox27}
            For i = 0 To box0.Count - 1
                box0(i).Text = vbfunction.changetoeachregion(file.ReadLine, decdot)
            Next
            dud(2).SelectedIndex = file.ReadLine

            ' Stops and closes the reader when the row count is not numeric or is below 1, leaving
            ' any fields already set as they are.
            Dim rowct As String = file.ReadLine
            If Not IsNumeric(rowct) Then
                MsgBox(target(1) & msg(0)("fileload_error1"), MsgBoxStyle.Critical)
                file.Close()
                Exit Sub
            ElseIf CType(rowct, Double) < 1 Then
                MsgBox(target(1) & msg(0)("fileload_error1"), MsgBoxStyle.Critical)
                file.Close()
                Exit Sub
            End If

            ' Resizes the grid to the saved row count, adding rows at the end or removing them
            ' from the top; for example 3 rows with a count of 5 adds 2, and 5 rows with a count
            ' of 2 removes the first 3.
            Dim before As Integer = dgv.RowCount
            Dim after As Integer = rowct

            If before < after Then
                For k1 = 0 To after - before - 1
                    dgv.Rows.Add()
                Next
                ' When the grid started with one row, the cell in column 1 of the new last row is
                ' made editable.
                If before = 1 Then
                    dgv(1, after - 1).ReadOnly = False
                End If
            Else
                For k1 = 0 To before - after - 1
                    dgv.Rows.RemoveAt(0)
                Next
            End If

            ' Cells are filled column by column, so all rows of column 0 are read before column 1.
            For k2 = 0 To dgv.ColumnCount - 1
                For k1 = 0 To CType(rowct, Integer) - 1
                    dgv(k2, k1).Value = vbfunction.changetoeachregion(file.ReadLine, decdot)
                Next
            Next
            file.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim obj As Form8
        obj = New Form8
        ' Label25 must hold an integer, which selects the URL set used for both addresses.
        obj.portalurl = url(0)(0)(CType(Label25.Text, Integer))("search_agree")
        obj.searchurl = url(0)(0)(CType(Label25.Text, Integer))("search")
        If index0 = -1 Then
            obj.mname = ""
        Else
            obj.mname = data(index0)
        End If
        Dim th As System.Threading.Thread
        th = New System.Threading.Thread(AddressOf obj.accessweb)
        th.Start()
        obj.Dispose()
    End Sub

    Private Sub RadioButton10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton10.CheckedChanged
        If fsttag = False Then
            If RadioButton10.Checked = True Then
                ' With RadioButton10 checked, lb2 moves to 500; otherwise it sits just under the
                ' grid's column headers.
                lb2.Top = 500
            Else
                lb2.Top = dgv.ColumnHeadersHeight + 4
            End If
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        inputyourself()
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        inputyourself()
    End Sub

    ''' <summary>
    ''' Checking RadioButton5 unlocks the eight boxes for manual entry; otherwise they become
    ''' read-only, both selectors reset to index 180 and the values are recalculated.
    ''' </summary>
    Private Sub inputyourself()
        Dim box0() As TextBox = {TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11}
        If RadioButton5.Checked = True Then
            For k = 0 To 7
                box0(k).ReadOnly = False
            Next
        Else
            For k = 0 To 7
                box0(k).ReadOnly = True
            Next
            dud(0).SelectedIndex = 180
            dud(1).SelectedIndex = 180
            If fsttag = False And index0 <> -1 Then
                rthcalc()
            End If
        End If
    End Sub

    Private Sub DomainUpDown1_SelectedItemChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DomainUpDown1.SelectedItemChanged
        If RadioButton6.Checked = True And fsttag = False And index0 <> -1 Then
            rthcalc()
        End If
    End Sub

    Private Sub DomainUpDown2_SelectedItemChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DomainUpDown2.SelectedItemChanged
        If RadioButton6.Checked = True And fsttag = False And index0 <> -1 Then
            rthcalc()
        End If
    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        inputyourself2()
    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        inputyourself2()
    End Sub

    Private Sub inputyourself2()
        If RadioButton12.Checked = True Then
            TextBox2.ReadOnly = False
        Else
            TextBox2.ReadOnly = True
            dud(3).SelectedIndex = 180
            If fsttag = False And index0 <> -1 Then
                ' The factor is (1000 - index*5)/100; index 180 gives 100/100 = 1, so the data
                ' value is copied unchanged, while index 170 gives 150/100 = 1.5.
                TextBox2.Text = data(index0 + 62) * (1000 - dud(3).SelectedIndex * 5) / 100
            End If
        End If
    End Sub


    '-----------------------------------------------------------------
    'パラメーター設定
    '-----------------------------------------------------------------

    Private Sub DomainUpDown4_SelectedItemChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DomainUpDown4.SelectedItemChanged
        ' Uses the same formula as inputyourself2, but only while the computed mode is selected.
        If RadioButton13.Checked = True And fsttag = False And index0 <> -1 Then
            TextBox2.Text = data(index0 + 62) * (1000 - dud(3).SelectedIndex * 5) / 100
        End If
    End Sub

    Private Sub parameter_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the context menu at the centre of the clicked control, reading its size through
        ' late binding.
        ContextMenuStrip4.Show(CType(sender, Control), CType(sender.width / 2, Integer), CType(sender.height / 2, Integer))
    End Sub

    '-----------------------------------------------------------------
    'サブファンクション
    '-----------------------------------------------------------------

    Private Sub returncombo(ByVal selitem() As String)
        ' Clears everything, then restores each combo's saved item where its list contains it, or
        ' leaves it unselected; selitem needs at least as many items as cob.
        allclear()

        For i = 0 To cob.Count - 1

            ' conditionlimit runs before each lookup, so every combo is checked after the previous
            ' one has been set.
            conditionlimit()

            If cob(i).Items.Contains(selitem(i)) Then
                cob(i).SelectedItem = selitem(i)
            Else
                cob(i).SelectedIndex = -1
            End If
        Next
    End Sub

#End Region

End Class

''' <summary>
''' Adds no members, so it acts as a plain Exception that can be caught by its own type.
''' </summary>
Public Class myexception
    Inherits Exception

End Class
