Imports System.Threading

''' <summary>
''' The first-start dialog, and the web access behind "Product information on web": accessweb
''' opens the module finder's agreement page, then its search page for the module name.
''' </summary>
Public Class Form8
    Public portalurl As String
    Public searchurl As String
    Public mname As String

    Public Sub accessweb()
        Try
            Dim xIE As Object = CreateObject("InternetExplorer.Application")
            xIE.Visible = True
            xIE.Navigate(portalurl)
            Do While xIE.ReadyState <> 4 : Thread.Sleep(100) : Loop
            xIE.Navigate(searchurl & "?q=" & Uri.EscapeDataString(mname))
            Do While xIE.ReadyState <> 4 : Thread.Sleep(100) : Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
