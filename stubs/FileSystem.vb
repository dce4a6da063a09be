' Stand-in for My.Computer.FileSystem, compiled into the program for Mono. The Visual Basic
' runtime's DeleteFile with RecycleOption.SendToRecycleBin fails there: it looks for a directory by
' the file's name and throws DirectoryNotFoundException. This gives Form1.vb the two members it
' reaches: DeleteFile, which hands the file to `gio trash` (the desktop's trash), and
' SpecialDirectories, which is the runtime's own.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New TrashFileSystem
    End Class

    Friend Class TrashFileSystem
        Public ReadOnly Property SpecialDirectories As Microsoft.VisualBasic.MyServices.SpecialDirectoriesProxy = New Microsoft.VisualBasic.Devices.ServerComputer().FileSystem.SpecialDirectories

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Microsoft.VisualBasic.FileIO.RecycleOption)
            Dim Info As New ProcessStartInfo("gio", "trash -- """ & IO.Path.GetFullPath(file) & """")
            Info.UseShellExecute = False
            Info.RedirectStandardError = True
            Using P As Process = Process.Start(Info)
                Dim Message As String = P.StandardError.ReadToEnd()
                P.WaitForExit()
                If P.ExitCode <> 0 Then Throw New IO.IOException(Message.Trim())
            End Using
        End Sub
    End Class
End Namespace
