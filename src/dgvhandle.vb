''' <summary>
''' Every method shares one selection layout: element 0 holds the column index and element 1 the row
''' index of each selected cell, in matching order, and element 2 holds min column, max column, min
''' row, max row and a rectangle flag, as built by getselectedcells.
''' </summary>
Public Class dgvhandle
    ''' <summary>
    ''' Returns the bounding box of the selection as tab-separated columns and CRLF-terminated rows,
    ''' with unselected cells inside the box left empty. Example: cells (1,0)="a" and (2,1)="b" give
    ''' "a" Tab CRLF Tab "b" CRLF.
    ''' </summary>
    Public Shared Function copytoclip(ByVal cr As Integer()(), ByVal dgv As DataGridView) As String
        Dim mincol As Integer = cr(2)(0)
        Dim maxcol As Integer = cr(2)(1)
        Dim minrow As Integer = cr(2)(2)
        Dim maxrow As Integer = cr(2)(3)

        Dim pCountCell() As Integer = cr(0)
        Dim pCountRow() As Integer = cr(1)

        ' Cells inside the box that are not selected stay Nothing, and concatenating Nothing adds
        ' no text, so those positions become empty fields.
        Dim celtxtarray(maxcol - mincol, maxrow - minrow) As String
        For i = 0 To pCountCell.Count - 1
            celtxtarray(pCountCell(i) - mincol, pCountRow(i) - minrow) = dgv(pCountCell(i), pCountRow(i)).Value
        Next
        Dim celtxt As String = ""
        For j = 0 To maxrow - minrow
            For k = 0 To maxcol - mincol
                celtxt = celtxt + celtxtarray(k, j) & vbTab
            Next
            ' Drops the tab appended after the last column so each row has exactly one tab between
            ' fields.
            celtxt = celtxt.Remove(celtxt.Length - 1) & vbCrLf
        Next
        Return celtxt
    End Function
    ''' <summary>
    ''' The parameter cr holds the cell pattern used for masking and clearing, while the destination
    ''' is whatever is selected in dgv at call time.
    ''' </summary>
    Public Shared Sub Paste(ByVal cr As Integer()(), ByVal dgv As DataGridView)
        ' The destination is captured before any rows are added, so the same cells can be
        ' reselected at the end.
        Dim crcopy As Integer()() = getselectedcells(dgv)
        If crcopy(0).Count = 0 Then
            Return
        End If

        Dim ClipText As String = Clipboard.GetText()
        If String.IsNullOrEmpty(ClipText) Then
            Return
        End If
        Dim mask As Boolean = False
        ' A trailing Chr(18) empties the cells listed in cr before pasting and turns on masking. A
        ' trailing Chr(17) only turns on masking. In both cases the marker is stripped before
        ' parsing.
        If (ClipText.EndsWith(Chr(18))) Then
            For i = 0 To cr(0).Count - 1
                dgv(cr(0)(i), cr(1)(i)).Value = ""
            Next
            mask = True
            ClipText = ClipText.Remove(ClipText.Length - 1)
        ElseIf (ClipText.EndsWith(Chr(17))) Then
            mask = True
            ClipText = ClipText.Remove(ClipText.Length - 1)
        End If

        Dim areaArray(,) As Boolean = Nothing
        If mask Then
            ' The mask covers cr's bounding box, with True at each offset that cr actually
            ' selected. Masked pastes write only to offsets marked True.
            ReDim areaArray(cr(2)(1) - cr(2)(0), cr(2)(3) - cr(2)(2))
            For i = 0 To cr(0).Count - 1
                areaArray(cr(0)(i) - cr(2)(0), cr(1)(i) - cr(2)(2)) = True
            Next
        End If

        Dim clip As String()() = Dgvhandle.getclip(ClipText)

        ' The tile is as wide as the longest clipboard line. Shorter lines leave their missing
        ' positions unwritten instead of blanking them.
        Dim numcolpaste = 0
        Dim numrowpaste As Integer = clip.Count
        For j = 0 To clip.Count - 1
            If numcolpaste < clip(j).Count Then
                numcolpaste = clip(j).Count
            End If
        Next

        ' A single clipboard value is written into every selected cell. The mask is ignored in
        ' this branch.
        If numcolpaste = 1 And numrowpaste = 1 Then
            If crcopy(2)(3) = dgv.RowCount - 1 Then
                dgv.Rows.Add()
            End If
            For i = 0 To crcopy(0).Count - 1
                dgv(crcopy(0)(i), crcopy(1)(i)).Value = clip(0)(0)
            Next
        ElseIf (crcopy(0).Count = 1) Then
            ' Adds rows until one row remains below the pasted block. Example: RowCount 5, anchor
            ' row 3 and 3 lines loop i from 0 to 1, giving 7 rows, with data in rows 3 to 5. A
            ' negative bound adds nothing.
            For i = 0 To crcopy(1)(0) + numrowpaste - dgv.RowCount
                dgv.Rows.Add()
            Next
            ' With one anchor cell, each clipboard line is spread rightward from the anchor
            ' column. Anything past the grid's last column is dropped.
            For i = 0 To numrowpaste - 1
                For j = 0 To dgv.ColumnCount - 1 - crcopy(2)(0)
                    If j < clip(i).Count AndAlso (Not mask OrElse areaArray(j, i)) Then
                        dgv(crcopy(2)(0) + j, crcopy(2)(2) + i).Value = clip(i)(j)
                    End If
                Next
            Next
        Else
            If crcopy(2)(3) = dgv.RowCount - 1 Then
                If Not mask Then
                    dgv.Rows.Add()
                Else
                    For i = 0 To crcopy(0).Count - 1
                        ' With a mask, a row is appended only if some bottom-row cell maps, after
                        ' wrapping, to a True mask position, meaning that row will actually
                        ' receive data.
                        If crcopy(1)(i) = crcopy(2)(3) And areaArray((crcopy(0)(i) - crcopy(2)(0)) Mod numcolpaste, (crcopy(1)(i) - crcopy(2)(2)) Mod numrowpaste) Then
                            dgv.Rows.Add()
                            Exit For
                        End If
                    Next
                End If
            End If

            ' Tiles the clipboard over the selection. Each cell's offset from the top-left corner
            ' is wrapped by Mod. Example: a 4-wide selection with "a Tab b" gets a, b, a, b.
            For i = 0 To crcopy(0).Count - 1
                If (Not mask OrElse areaArray((crcopy(0)(i) - crcopy(2)(0)) Mod numcolpaste, (crcopy(1)(i) - crcopy(2)(2)) Mod numrowpaste)) AndAlso
                    (crcopy(0)(i) - crcopy(2)(0)) Mod numcolpaste < clip((crcopy(1)(i) - crcopy(2)(2)) Mod numrowpaste).Count Then
                    dgv(crcopy(0)(i), crcopy(1)(i)).Value = clip((crcopy(1)(i) - crcopy(2)(2)) Mod numrowpaste)((crcopy(0)(i) - crcopy(2)(0)) Mod numcolpaste)
                End If
            Next

        End If
        dgv.ClearSelection()
        ' Reselects the destination cells captured at the start, after ClearSelection.
        reselectcells(crcopy, dgv)
    End Sub
    Public Shared Sub insert(ByVal cr As Integer()(), ByVal dgv As DataGridView)
        ' Each insert at minrow + i puts one blank row above the original block. As a result,
        ' maxrow - minrow + 1 rows are inserted and the selected rows move down by that many.
        For i = 0 To cr(2)(3) - cr(2)(2)
            dgv.Rows.Insert(cr(2)(2) + i)
        Next
    End Sub
    ''' <summary>
    ''' Inserts rows at the first row of aa and fills them from the clipboard. The marker and mask
    ''' handling follow Paste and are based on cr.
    ''' </summary>
    Public Shared Sub insertcopy(ByVal cr As Integer()(), ByVal aa As Integer()(), ByVal dgv As DataGridView)
        Dim ClipText As String = Clipboard.GetText()
        If String.IsNullOrEmpty(ClipText) Then
            Return
        End If
        Dim mask As Boolean = False
        If (ClipText.EndsWith(Chr(18))) Then
            For i = 0 To cr(0).Count - 1
                dgv(cr(0)(i), cr(1)(i)).Value = ""
            Next
            mask = True
            ClipText = ClipText.Remove(ClipText.Length - 1)
        ElseIf (ClipText.EndsWith(Chr(17))) Then
            mask = True
            ClipText = ClipText.Remove(ClipText.Length - 1)
        End If

        Dim areaArray(,) As Boolean = Nothing
        If mask Then
            ReDim areaArray(cr(2)(1) - cr(2)(0), cr(2)(3) - cr(2)(2))
            For i = 0 To cr(0).Count - 1
                areaArray(cr(0)(i) - cr(2)(0), cr(1)(i) - cr(2)(2)) = True
            Next
        End If

        Dim clip As String()() = Dgvhandle.getclip(ClipText)

        Dim numcolpaste = 0
        Dim numrowpaste As Integer = clip.Count
        For j = 0 To clip.Count - 1
            If numcolpaste < clip(j).Count Then
                numcolpaste = clip(j).Count
            End If
        Next
        Dim numrowinput As Integer = aa(2)(3) - aa(2)(2) + 1
        If numrowinput = 1 Then
            numrowinput = numrowpaste
        End If
        For i = 0 To numrowinput - 1
            dgv.Rows.Insert(aa(2)(2) + i)
        Next
        For j = 0 To numrowinput - 1
            For i = 0 To dgv.ColumnCount - 1
                ' Every column of each new row is filled by wrapping the column and row indexes
                ' into the clipboard tile. Positions beyond a line's length, or masked off, stay
                ' blank.
                If (Not mask OrElse areaArray(i Mod numcolpaste, j Mod numrowpaste)) AndAlso i Mod numcolpaste < clip(j Mod numrowpaste).Count Then
                    dgv(i, j + aa(2)(2)).Value = clip(j Mod numrowpaste)(i Mod numcolpaste)
                End If
            Next
        Next
    End Sub
    Public Shared Sub delete(ByVal cr As Integer()(), ByVal dgv As DataGridView)
        ' Flag 1 means the selection is empty or not a full rectangle, and nothing is removed.
        If cr(2)(4) = 1 Then
            Return
        End If
        Dim numberrowremove As Integer = cr(2)(3) - cr(2)(2) + 1
        ' When the selection reaches the grid's last row, that row is kept. Example: rows 2 to 4
        ' of 5 remove only rows 2 and 3.
        If cr(2)(3) = dgv.RowCount - 1 Then
            numberrowremove -= 1
        End If
        For i = 0 To numberrowremove - 1
            ' Removing repeatedly at minrow works because each removal shifts the next row up into
            ' that index.
            dgv.Rows.RemoveAt(cr(2)(2))
        Next
    End Sub
    Public Shared Function getclip(ByVal pasteText As String) As String()()
        pasteText = pasteText.Replace(vbCrLf, vbLf)
        'The following line replaces all single carriage returns \r with linefeed also 
        'this allows for copying and pasting from a MAC formatted TextBox
        pasteText = pasteText.Replace(vbCr, vbLf)
        ' Only one trailing line break is removed, so the text produced by copytoclip does not
        ' yield an extra empty row. Empty input still returns one row containing one empty field.
        If pasteText.EndsWith(vbLf) Then
            pasteText = pasteText.Remove(pasteText.Length - 1)
        End If
        Dim clip() As String = pasteText.Split(New String() {vbLf}, StringSplitOptions.None)
        Dim clip2(clip.Count - 1)() As String
        For i = 0 To clip.Count - 1
            clip2(i) = clip(i).Split(New String() {vbTab}, StringSplitOptions.None)
        Next
        Return clip2
    End Function
    Public Shared Function getselectedcells(ByVal dgv As DataGridView) As Integer()()
        Dim pselectCol As New List(Of Integer)
        Dim pselectRow As New List(Of Integer)
        Dim maximumcolumselect As Integer = 0
        ' The minimums start at the grid's size and the maximums at 0. An empty selection
        ' therefore leaves min above max, and the flag below is set to 1.
        Dim minimumcolumselect As Integer = dgv.ColumnCount
        Dim maximumrowselect As Integer = 0
        Dim minimumrowselect As Integer = dgv.RowCount
        Dim slctcell As DataGridViewSelectedCellCollection = dgv.SelectedCells
        For Each selectedcell As DataGridViewCell In slctcell
            Dim i As Integer = selectedcell.ColumnIndex
            Dim j As Integer = selectedcell.RowIndex
            pselectCol.Add(i)
            pselectRow.Add(j)
            If maximumcolumselect < i Then
                maximumcolumselect = i
            End If
            If minimumcolumselect > i Then
                minimumcolumselect = i
            End If
            If maximumrowselect < j Then
                maximumrowselect = j
            End If
            If minimumrowselect > j Then
                minimumrowselect = j
            End If
        Next
        Dim out As Integer()()
        ReDim out(2)
        out(0) = pselectCol.ToArray
        out(1) = pselectRow.ToArray
        ReDim out(2)(4)
        out(2)(0) = minimumcolumselect
        out(2)(1) = maximumcolumselect
        out(2)(2) = minimumrowselect
        out(2)(3) = maximumrowselect

        ' The flag is 0 only when the cell count equals the bounding-box area, meaning every cell
        ' in the box is selected. Example: a 2x3 box needs 6 cells.
        If (slctcell.Count = (maximumcolumselect - minimumcolumselect + 1) * (maximumrowselect - minimumrowselect + 1) And slctcell.Count <> 0) Then
            out(2)(4) = 0
        Else
            out(2)(4) = 1
        End If

        Return out
    End Function
    ''' <summary>
    ''' Marks each listed cell as selected without clearing other selections, so callers clear
    ''' first.
    ''' </summary>
    Public Shared Sub reselectcells(ByVal cr As Integer()(), ByVal dgv As DataGridView)
        For i = 0 To cr(0).Count - 1
            dgv(cr(0)(i), cr(1)(i)).Selected = True
        Next
    End Sub
End Class
