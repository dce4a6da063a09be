''' <summary>
''' Starts the built program under mono with a file and a folder as arguments, then polls the
''' clipboard for up to 60 seconds until it holds their names.
''' </summary>
Public Class ProgramTests
    Inherits Ui

    <Fact>
    Public Sub StartedWithPathsItListsThemOnTheClipboard()
        Dim A = MakeFile("a.txt")
        Dim D = MakeDir("d")
        Clipboard.SetText("before")
        Dim Start As New ProcessStartInfo("mono", $"""{Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FileNamesDrop.exe")}"" ""{A}"" ""{D}""") With {.UseShellExecute = False}
        ' MONO_IOMAP set to all makes Mono's file access ignore case and accept backslash
        ' separators.
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim Listed As String = ""
        Using Program = Process.Start(Start)
            Dim Deadline = Now.AddSeconds(60)
            While Listed <> "a.txt" & vbCrLf & "d" & vbCrLf AndAlso Now < Deadline AndAlso Not Program.HasExited
                Threading.Thread.Sleep(200)
                Listed = Clipboard.GetText()
            End While
            ' The program is still running after it fills the clipboard, so the test has to end
            ' it.
            Assert.False(Program.HasExited)
            Program.Kill()
        End Using
        Assert.Equal("a.txt" & vbCrLf & "d" & vbCrLf, Listed)
    End Sub
End Class
