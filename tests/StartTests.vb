Imports Xunit

''' <summary>A start shows the licence message and, after OK, ends.</summary>
Public Class StartTests

    Private Shared Function RunTool(file As String, args As String) As Process
        Dim info As New ProcessStartInfo(file, args) With {.UseShellExecute = False}
        info.EnvironmentVariables("LANG") = "C.UTF-8"
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub StartShowsTheLicenceMessageAndEnds()
        Using program As Process = RunTool("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SourPerson.exe") & """")
            ' waits for the message box by its caption, lMs(24), and presses OK
            Using click As Process = RunTool("xdotool", "search --sync --onlyvisible --name ""^Program message$"" windowfocus --sync key --window 0 Return")
                Assert.True(click.WaitForExit(60000))
            End Using
            Assert.True(program.WaitForExit(30000))
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

End Class
