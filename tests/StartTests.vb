' Form1Tests' own form has the same title, so no test runs beside another and this one sees only the program's window.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub Start_WindowComesUpAndStaysUp()
        ' Starts the built program as a separate mono process with the stubs first on its PATH.
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(Form1Tests.root, "src/bin/Debug/net48/PCNATOR.exe") & """") With {.UseShellExecute = False}
        info.EnvironmentVariables("PATH") = IO.Path.Combine(Form1Tests.root, "stubs") & ":" & info.EnvironmentVariables("PATH")
        Using program As Process = Process.Start(info)
            Try
                Dim windows As String = ""
                ' Up to 40 rounds of about 500 ms each; the loop stops early once the title shows
                ' in the window tree or the program exits.
                For tries As Integer = 1 To 40
                    windows = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
                    If windows.Contains("""NORTH PC SHUTDOWN""") OrElse program.WaitForExit(500) Then Exit For
                Next
                Assert.Contains("""NORTH PC SHUTDOWN""", windows)
                ' The program must still be running 3 s after its window appeared.
                Assert.False(program.WaitForExit(3000))
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

End Class
