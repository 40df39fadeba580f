''' <summary>
''' Exercises the help-desk installer against a throwaway folder of config files that hold backtick
''' placeholders. The constructor writes the files and points the installer's assemblypath into that
''' folder, and Dispose deletes the folder afterwards. Each test calls Answer before Install, so its
''' timer is already running when the licence window appears.
''' </summary>
Public Class HelpDeskInstallerTests
    Implements IDisposable

    ' One file holds two placeholders and the last holds none.
    Private ReadOnly files As New Dictionary(Of String, String) From {
        {"HelpDeskSampleApp.Data/My Project/Settings.settings", "Data Source=`HelpDesk.mdf;Log=`HelpDesk.ldf"},
        {"HelpDeskSampleApp.Data/My Project/Settings.Designer.vb", "Data Source=`HelpDesk.mdf"},
        {"HelpDeskSampleApp.Data/app.config", "<add connectionString=""`HelpDesk.mdf"" />"},
        {"HelpDeskSampleApp.Web/web.config", "<configuration />"}}
    ''' <summary>
    ''' A random name under the temp folder keeps each test's files apart, because xUnit builds a
    ''' new instance of the class for every test.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly installer As New HelpDeskCustomInstallerActions.HelpDeskInstaller
    Private eula As Form

    Public Sub New()
        For Each item In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, item.Key)))
            File.WriteAllText(Path.Combine(folder, item.Key), item.Value)
        Next
        installer.Context = New InstallContext
        installer.Context.Parameters("assemblypath") = Path.Combine(folder, "HelpDeskCustomInstallerActions.dll")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ' Clicks the button of the licence window once Install has shown it.
    Private Sub Answer(ByVal button As String)
        ' Polls every 100 ms, and stopping the timer on the first hit means the button is clicked
        ' only once.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Kept in the field so the test can check afterwards that
                                   ' clicking the button disposed the window.
                                   eula = Application.OpenForms("EULAForm")
                                   If eula IsNot Nothing Then
                                       timer.Stop()
                                       CType(eula.Controls(button), Button).PerformClick()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub AcceptReplacesEveryPlaceholderWithTheDataFolder()
        Answer("btnAccept")
        installer.Install(New Hashtable)

        Assert.True(eula.IsDisposed)
        For Each item In files
            ' With folder /tmp/x, "`HelpDesk.mdf" must become
            ' /tmp/x\HelpDeskSampleApp.Data\HelpDesk.mdf, both placeholders in Settings.settings
            ' must be replaced, and web.config must stay as written.
            Assert.Equal(item.Value.Replace("`", folder + "\HelpDeskSampleApp.Data\"), File.ReadAllText(Path.Combine(folder, item.Key)))
        Next
    End Sub

    <Fact>
    Public Sub DeclineThrowsAndLeavesTheFiles()
        Answer("btnDecline")
        ' Assert.Throws passes only for the exact Exception type, not a subclass.
        Dim declined As Exception = Assert.Throws(Of Exception)(Sub() installer.Install(New Hashtable))

        Assert.Equal("The End User License Agreement was declined", declined.Message)
        Assert.True(eula.IsDisposed)
        For Each item In files
            Assert.Equal(item.Value, File.ReadAllText(Path.Combine(folder, item.Key)))
        Next
    End Sub

    <Fact>
    Public Sub CommitOpensTheDocumentation()
        ' The page stands in for itself and its viewer: run, it leaves a marker beside itself.
        Dim page As String = Path.Combine(folder, "HelpDeskSampleApp.Win/Documentation/HelpDeskDoc.htm")
        Directory.CreateDirectory(Path.GetDirectoryName(page))
        File.WriteAllText(page, "#!/bin/sh" + vbLf + "touch ""$0.opened""" + vbLf)
        ' Without the execute bit the page could not run as a program, and no marker would appear.
        Process.Start("chmod", "+x """ + page + """").WaitForExit()

        installer.Commit(New Hashtable)

        Dim waited As Integer = 0
        ' Waits up to 10 seconds in 100 ms steps, since the marker is written by another process.
        While Not File.Exists(page + ".opened") AndAlso waited < 10000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Assert.True(File.Exists(page + ".opened"))
    End Sub
End Class
