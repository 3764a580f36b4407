' Drives the real Form1 in a message loop and reads what stubs/shutdown records through SHUTDOWN_LOG.
Public Class Form1Tests
    Implements IDisposable

    Private Shared ReadOnly root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private ReadOnly oldPath As String = Environment.GetEnvironmentVariable("PATH")
    Private ReadOnly log As String = IO.Path.GetTempFileName()
    Private ReadOnly form As New PCNATOR.Form1
    Private WithEvents boxCloser As New Timer With {.Interval = 100, .Enabled = True}
    Private boxText As String

    Public Sub New()
        ' stubs/ goes first so that no test can reach the machine's own shutdown.
        Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(root, "stubs") & ":" & oldPath)
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", log)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        boxCloser.Dispose()
        IO.File.Delete(log)
        Environment.SetEnvironmentVariable("PATH", oldPath)
    End Sub

    ' Notes the text of each message box that opens and closes it, as a person clicking OK would.
    Private Sub boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxCloser.Tick
        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
            boxText = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
            box.Close()
        Next
    End Sub

    Private Function Pump(ByVal until As Func(Of Boolean), ByVal seconds As Double) As Boolean
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        Do Until until() OrElse Date.Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return until()
    End Function

    Private Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Status() As String
        Return Find(Of Label)("lbl_status").Text
    End Function

    Private Function Sent() As String()
        Return IO.File.ReadAllLines(log)
    End Function

    <Fact>
    Public Sub Start_WindowComesUpAndStaysUp()
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(root, "src/bin/Debug/net48/PCNATOR.exe") & """") With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(info)
            Try
                Dim windows As String = ""
                Pump(Function()
                         windows = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
                         Return windows.Contains("""NORTH PC SHUTDOWN""") OrElse program.HasExited
                     End Function, 20)
                Assert.Contains("""NORTH PC SHUTDOWN""", windows)
                Assert.False(program.WaitForExit(3000))
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

End Class
