Imports System.Diagnostics

Public Class QuitTests
    ''' <summary>
    ''' Runs xdotool against the display the tests run on and returns what it prints.
    ''' </summary>
    Private Shared Function XDo(ByVal Arguments As String) As String
        ' Output is read to the end before WaitForExit, so a full output pipe cannot stall the
        ' tool.
        Using Tool As Process = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            XDo = Tool.StandardOutput.ReadToEnd().Trim()
            Tool.WaitForExit()
        End Using
    End Function

    <Fact>
    Public Sub Quit_RemovesTheTempFolderAndEndsTheProgram()
        Dim Home As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Home)
        Dim Start As New ProcessStartInfo("mono", "NETVBSpecial.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        ' A fresh HOME makes the Templates/Temp folder checked below belong to this run alone.
        Start.EnvironmentVariables("HOME") = Home
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using Program As Process = Process.Start(Start)
            Try
                ' The licence dialog, left with an empty key, then the main window's 終了.
                XDo("search --sync --onlyvisible --name ^Ok$ mousemove --window %1 10 10 click 1")
                XDo("search --sync --onlyvisible --name ""Version 2.10"" windowfocus --sync %1")
                Assert.True(Directory.Exists(Home & "/Templates/Temp"))
                ' The click lands at a fixed offset, (946, 68), inside the main window, so it
                ' depends on that window's layout.
                XDo("search --onlyvisible --name ""Version 2.10"" mousemove --window %1 946 68 click 1")
                Assert.True(Program.WaitForExit(20000))
                Assert.False(Directory.Exists(Home & "/Templates/Temp"))
            Finally
                ' If an assertion fails before the program exits, the program is killed so no
                ' process outlives the test.
                If Not Program.HasExited Then Program.Kill()
            End Try
        End Using
    End Sub
End Class
