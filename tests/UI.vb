Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread, as the program does, so that every test reaches the
''' same default instances. Modal windows that an action opens are read and closed here, so that
''' no test waits on one.
''' </summary>
Public Module UI
    Private pump As Form
    Public ReadOnly Folder As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
    Public ReadOnly StatusFile As String = IO.Path.Combine(Folder, "system (never touch or erase)", "status.bin")

    Private Sub StartPump()
        If pump IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                pump = New Form
                                Dim h = pump.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        StartPump()
        Return CType(pump.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        StartPump()
        pump.Invoke(a)
    End Sub

    ''' <summary>
    ''' Runs a on the UI thread; each modal window it opens is handed to answer (which may fill it
    ''' in and press its button) or else closed. Returns the texts of those windows.
    ''' </summary>
    Public Function Modal(a As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        StartPump()
        Dim texts As New List(Of String)
        Dim done As IAsyncResult = pump.BeginInvoke(a)
        Dim limit As Date = Now.AddSeconds(120)
        Do Until done.IsCompleted Or Now > limit
            Thread.Sleep(150)
            Run(Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                        If f.Modal AndAlso f.Visible Then
                            Dim box = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                            texts.Add(f.Text & " " & If(box Is Nothing, "", box.GetValue(f) & " ") & String.Join(" ", Enumerate(f).Select(Function(c) c.Text)))
                            If answer Is Nothing OrElse Not answer(f) Then f.Close()
                        End If
                    Next
                End Sub)
        Loop
        pump.EndInvoke(done)
        Return texts
    End Function

    ''' <summary>Answers a file dialog with path and presses its Save or Open button.</summary>
    Public Function FileAnswer(path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim all = Enumerate(f).ToList
                   Dim box = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text = "")
                   If box Is Nothing Then Return False
                   box.Text = path
                   all.OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                   Return True
               End Function
    End Function

    Public Function Enumerate(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Enumerate(x)))
    End Function

    ''' <summary>Picks item in a combo box as a user does, raising SelectionChangeCommitted.</summary>
    Public Sub Pick(cb As ComboBox, item As String)
        cb.SelectedItem = item
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cb, {EventArgs.Empty})
    End Sub

    ''' <summary>The open windows of a type.</summary>
    Public Function OpenOf(Of T As Form)() As List(Of T)
        Return Run(Function() Application.OpenForms.OfType(Of T).ToList)
    End Function

    ''' <summary>A field of one of the program's objects, by name.</summary>
    Public Function Field(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>The main window's default instance, on the UI thread.</summary>
    Public ReadOnly Property Main As WindowsApplication1.Form1
        Get
            Return WindowsApplication1.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>Starts the main window afresh, with or without the last session's status file.</summary>
    Public Function StartMain(Optional keepstatus As Boolean = True) As List(Of String)
        Run(Sub()
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot pump).ToList : f.Close() : Next
                If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Close()
                WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
            End Sub)
        If Not keepstatus Then IO.File.Delete(StatusFile)
        Return Modal(Sub() Main.Show())
    End Function

    ''' <summary>Starts afresh without a status file and chooses a module type.</summary>
    Public Function StartWith(mtype As String) As List(Of String)
        StartMain(False)
        Return Modal(Sub() Pick(Main.ComboBox5, mtype))
    End Function
End Module
