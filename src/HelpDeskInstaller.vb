Imports System.Configuration.Install

<System.ComponentModel.RunInstaller(True)> _
Public Class HelpDeskInstaller
    Inherits Installer

    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
        MyBase.Install(stateSaver)

        ' Display the EULA
        DisplayEULA()

        ' Patch the config files to change the path to the database
        PatchFiles()
    End Sub

    ''' <summary>
    ''' Commit runs only after every installer's Install succeeded, so the documentation opens just
    ''' for completed installs.
    ''' </summary>
    Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
        MyBase.Commit(savedState)

        ' Display the documentation
        DisplayDocumentation()

    End Sub

    Private Sub DisplayEULA()
        ' Display the EULA and cancel the install if it is declined
        Using eula As New EULAForm

            If eula.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                ' Throwing from Install makes the installer framework roll the installation back, so
                ' nothing stays installed after a decline.
                Throw New Exception("The End User License Agreement was declined")
            End If
        End Using

    End Sub

    Private Sub PatchFiles()
        ' Form an array of files to be patched
        Dim filestoPatch() As String = _
          {"HelpDeskSampleApp.Data\My Project\Settings.settings", _
          "HelpDeskSampleApp.Data\My Project\Settings.Designer.vb", _
          "HelpDeskSampleApp.Data\app.config", _
          "HelpDeskSampleApp.Web\web.config"}

        ' Patch each file in the array
        Dim fileToPatch As String

        For Each fileToPatch In filestoPatch
            PatchFile(fileToPatch)
        Next

    End Sub

    Private Sub PatchFile(ByVal fileToPatch As String)

        Dim installPath As String
        Dim dataInstallPath As String

        Dim patchedFileContents As String

        ' Get the filename of the file to be patched
        Dim patchedFile As String
        installPath = GetInstallPath()
        patchedFile = installPath + fileToPatch

        ' Form the path of the data layer that will be inserted
        dataInstallPath = installPath + "HelpDeskSampleApp.Data" + "\"

        ' read the contents of the file to be patched
        Dim reader As New System.IO.StreamReader(patchedFile)
        ' The whole file is read and the reader closed before the writer opens the same path,
        ' which truncates it.
        patchedFileContents = reader.ReadToEnd()
        reader.Close()
        reader.Dispose()

        ' replace path in the file
        patchedFileContents = patchedFileContents.Replace("`", dataInstallPath)


        ' Write the updated file
        Dim writer As New System.IO.StreamWriter(patchedFile)
        ' Every backtick placeholder becomes the data folder with a trailing backslash; a file
        ' without one is rewritten unchanged.
        writer.Write(patchedFileContents)
        writer.Close()
        writer.Dispose()

    End Sub

    Private Sub DisplayDocumentation()

        Dim installPath As String
        Dim documentationFile As String

        ' Get the filename of the documentation
        installPath = GetInstallPath()
        documentationFile = installPath + "HelpDeskSampleApp.Win\Documentation\HelpDeskDoc.htm"

        ' Display the file
        System.Diagnostics.Process.Start(documentationFile)

    End Sub

    Private Function GetInstallPath() As String
        ' Get the path passed in from the deployment project custom action parameters
        ' ie, the folder of the installed files
        Dim assemblyPath As String = Context.Parameters("assemblypath")
        Dim file As New System.IO.FileInfo(assemblyPath)
        ' DirectoryName has no trailing separator; adding one lets callers append relative paths,
        ' e.g. C:\App\x.dll gives C:\App\.
        Return file.DirectoryName + "\"

    End Function

End Class
