' Stand-in for the installer host (Windows Installer, InstallUtil): InstallUtil.exe <assembly path>
' runs the installers of that assembly. If an Install throws, it prints the message, rolls back,
' skips Commit and exits 1; otherwise it commits and exits 0.
Module InstallUtil

    Function Main(ByVal args() As String) As Integer
        Dim assemblyPath As String = Path.GetFullPath(args(0))
        Dim installers As New List(Of Installer)
        For Each type As Type In Assembly.LoadFrom(assemblyPath).GetExportedTypes()
            Dim runInstaller As RunInstallerAttribute = Attribute.GetCustomAttribute(type, GetType(RunInstallerAttribute))
            If type.IsSubclassOf(GetType(Installer)) AndAlso runInstaller IsNot Nothing AndAlso runInstaller.RunInstaller Then
                Dim installer As Installer = Activator.CreateInstance(type)
                installer.Context = New InstallContext
                installer.Context.Parameters("assemblypath") = assemblyPath
                installers.Add(installer)
            End If
        Next

        Dim state As New Hashtable
        Dim attempted As New List(Of Installer)
        Try
            For Each installer As Installer In installers
                attempted.Add(installer)
                installer.Install(state)
            Next
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            For Each installer As Installer In attempted
                installer.Rollback(state)
            Next
            Return 1
        End Try

        For Each installer As Installer In installers
            installer.Commit(state)
        Next
        Return 0
    End Function

End Module
