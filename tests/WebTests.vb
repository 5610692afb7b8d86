''' <summary>
''' Checks that help and product links reach the browser with the expected web address. Navigated
''' captures console output while an action runs through Modal and adds the texts of any message
''' windows. Url reads the expected addresses from the main window's url table. The site index
''' selects the language set: 2 after choosing Chinese, 0 for English.
''' </summary>
<Collection("UI")>
Public Class WebTests
    Private Function Navigated(a As Action) As String
        Dim out = Console.Out
        Dim sw As New IO.StringWriter
        Console.SetOut(sw)
        Try
            Dim texts = Modal(a)
            ' Console text comes first, then one line for each message window closed.
            Return sw.ToString & String.Join(vbLf, texts)
        Finally
            ' Restoring Console.Out in Finally keeps later output from going to a discarded
            ' writer, even if Modal throws.
            Console.SetOut(out)
        End Try
    End Function

    Private Function Url(site As Integer, name As String) As String
        Return Run(Function() Main.url(0)(0)(site)(name))
    End Function

    <Fact>
    Public Sub HelpLinksReachTheBrowserWithTheSiteLanguage()
        StartMain(False)
        Run(Sub() Main.ChineseToolStripMenuItem.PerformClick())
        Dim portal = Navigated(Sub() Main.PortalToolStripMenuItem.PerformClick())
        Assert.Contains(Url(2, "tech_portal"), portal)
        Run(Sub() Main.EnglishToolStripMenuItem1.PerformClick())
        Assert.Contains(Url(0, "sim_download"), Navigated(Sub() Main.LatestToolStripMenuItem.PerformClick()))
        Assert.Contains("Now under the construction", Navigated(Sub() Main.GoToMaualToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub MountingInstructionOpensPageAndShowsMessage()
        StartMain(False)
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage3)
        Dim text = Navigated(Sub() Main.Button4.PerformClick())
        Assert.Contains(Url(0, "igbt_u_app_manual"), text)
        Assert.Contains("mounting instructions", text)
    End Sub

    <Fact>
    Public Sub ProductInformationSearchesForTheModule()
        StartWith("BXM100-2V12")
        Dim text = Navigated(Sub()
                                 Main.Button2.PerformClick()
                                 ' The pause holds the action open, and with it the capture, so
                                 ' output written shortly after the click is still caught.
                                 Threading.Thread.Sleep(1500)
                             End Sub)
        Assert.Contains(Url(0, "search_agree"), text)
        ' The search address must carry the chosen module type as its q parameter.
        Assert.Contains(Url(0, "search") & "?q=BXM100-2V12", text)
    End Sub
End Class
