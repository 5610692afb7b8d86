' Stand-in for the Windows shell and web browser COM servers ("Shell.Application" and
' "InternetExplorer.Application"), which this machine lacks. CreateObject finds these classes by
' their ProgId when browserstub.dll lies beside the program. Navigate writes the address it is
' given to standard output instead of opening a browser.

<ProgId("Shell.Application")>
Public Class ShellApplication
End Class

<ProgId("InternetExplorer.Application")>
Public Class InternetExplorerApplication
    Public Property Visible As Boolean
    Public Property ReadyState As Integer

    Public Sub Navigate(url As String)
        Console.WriteLine(url)
        ReadyState = 4
    End Sub
End Class
