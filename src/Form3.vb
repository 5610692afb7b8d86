Public Class Form3
    Dim confidential As Integer = Form1.confidential
    Dim newlb As New List(Of Label)
    Dim ctrtext(confidential - 1)() As String
    Dim tips(confidential - 1)() As String
    Dim control(confidential - 1)() As Object
    Public msg(confidential - 1) As Dictionary(Of String, String)
    Dim axistag2 As Boolean
    Dim valid As Boolean
    Dim bounds(1) As Double
    Dim axis2 As Integer

    ''' <summary>
    ''' Fills the dialog from the caller's range and log flag, then blocks in ShowDialog; the ByRef
    ''' arguments change only if a button set valid first, otherwise it returns False. When a range
    ''' was entered, it comes back sorted, so bounds 5 and 2 give {2, 5}.
    ''' </summary>
    Public Function getrange(ByRef newrange() As Double, ByRef axistag As Boolean, ByRef logtag As Boolean, ByVal axis As Integer) As Boolean
        axis2 = axis
        RadioButton1.Checked = logtag
        TextBox1.Text = newrange(0)
        TextBox2.Text = newrange(1)
        Me.ShowDialog()
        If valid Then
            axistag = axistag2
            logtag = RadioButton1.Checked
            If axistag Then
                newrange = {Math.Min(bounds(0), bounds(1)), Math.Max(bounds(0), bounds(1))}
            End If
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim language As Integer = Form1.Label24.Text
        Dim formno As Integer = 2
        Dim contextmenus() As ContextMenuStrip = {}
        Dim dgv As DataGridView = Form1.DataGridView1
        control = specifycontrol(Me, newlb, formno, contextmenus)
        languagechange(Me, control, dgv,
                       msg, ctrtext, tips, ToolTip1, language, formno)

        ' The message holds a label pair per axis joined by underscores, so axis 1 takes words 2
        ' and 3 as its minimum and maximum captions.
        Dim word() As String = msg(0)("axis_minimax").Split("_")
        Label2.Text = word(axis2 * 2)
        Label3.Text = word(axis2 * 2 + 1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tbx() As TextBox = {TextBox1, TextBox2}
        Dim lbs() As Label = {Label2, Label3}
        Dim i As Integer
        For i = 0 To 1
            ' Checks run in order and stop at the first bad box, focusing and selecting it so the
            ' user can retype.
            If Not IsNumeric(tbx(i).Text) Then
                MsgBox(Form1.msg(0)("dataread_header") + lbs(i).Text + Form1.msg(0)("dataread_notnumber"), MsgBoxStyle.Critical)
                tbx(i).Focus()
                tbx(i).SelectAll()
                Exit For
            ElseIf tbx(i).Text <= 0 And RadioButton1.Checked Then
                MsgBox(Form1.msg(0)("dataread_header") + lbs(i).Text + msg(0)("input_posi"), MsgBoxStyle.Critical)
                tbx(i).Focus()
                tbx(i).SelectAll()
                Exit For
            Else
                bounds(i) = tbx(i).Text
                ' The dialog closes as valid only once the second box has also passed, after both
                ' bounds are stored.
                If i = 1 Then
                    axistag2 = True
                    valid = True
                    Me.Close()
                End If
            End If
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes as valid without a range, so getrange returns True and updates the log flag but
        ' leaves newrange untouched.
        axistag2 = False
        valid = True
        Me.Close()
    End Sub
End Class
