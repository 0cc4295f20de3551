Public Class ExitTests
    <Fact>
    Sub ExitEndsTheProgram()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JiePingLuanJian.exe")
        ' A form of this test host's own keeps it connected to the display: when the program, its last
        ' client, leaves, Xvfb resets, and a test that then opens its first window finds no display.
        Using host As New Ui
            Dim others = Windows()
            Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
                Try
                    Dim window As String = Nothing
                    For tries = 1 To 300
                        window = Windows().Except(others).FirstOrDefault()
                        If window IsNot Nothing Then Exit For
                        Threading.Thread.Sleep(100)
                    Next
                    Threading.Thread.Sleep(1000)
                    Dim size = Xdotool("getwindowgeometry --shell " & window).ToDictionary(Function(l) l.Split("="c)(0), Function(l) CInt(l.Split("="c)(1)))
                    ' 退出's centre, at (398, 384) in the designer's 529 x 415 client area.
                    Xdotool($"mousemove --window {window} {size("WIDTH") * 398 \ 529} {size("HEIGHT") * 384 \ 415} click 1")
                    Assert.True(program.WaitForExit(30000))
                    Assert.Equal(0, program.ExitCode)
                Finally
                    If Not program.HasExited Then program.Kill()
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>The visible windows titled as Form1, this test host's own included.</summary>
    Private Shared Function Windows() As String()
        Return Xdotool("search --onlyvisible --name v1\.0\.5")
    End Function

    ''' <summary>Runs xdotool and returns the lines it printed.</summary>
    Private Shared Function Xdotool(arguments As String) As String()
        Using tool = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function
End Class
