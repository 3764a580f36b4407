' Drives the real Form1 in a message loop and reads what stubs/shutdown records through SHUTDOWN_LOG.
Public Class Form1Tests
    Implements IDisposable

    Friend Shared ReadOnly root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private ReadOnly oldPath As String = Environment.GetEnvironmentVariable("PATH")
    Private ReadOnly log As String = IO.Path.GetTempFileName()
    Private ReadOnly form As New PCNATOR.Form1
    ''' <summary>
    ''' The timer starts enabled and ticks only while a message loop runs, either inside Pump or
    ''' inside a modal message box's own loop, so a box opened by PerformClick is closed before
    ''' PerformClick returns.
    ''' </summary>
    Private WithEvents boxCloser As New Timer With {.Interval = 100, .Enabled = True}
    ''' <summary>
    ''' Only the text of the last closed box is kept; it stays Nothing until a box opens.
    ''' </summary>
    Private boxText As String

    Public Sub New()
        ' stubs/ goes first so that no test can reach the machine's own shutdown.
        Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(root, "stubs") & ":" & oldPath)
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", log)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        boxCloser.Dispose()
        IO.File.Delete(log)
        ' PATH is restored because CommandFailure_ShowsAnErrorAndResetsTheStatus replaces it
        ' entirely.
        Environment.SetEnvironmentVariable("PATH", oldPath)
    End Sub

    ' Notes the text of each message box that opens and closes it, as a person clicking OK would.
    Private Sub boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxCloser.Tick
        ' ToArray takes a snapshot first, because closing a box changes OpenForms while it is
        ' being enumerated.
        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
            ' The box is matched by its type name and its text is read from the non-public field
            ' msgbox_text, so both names must match the runtime's message box class.
            boxText = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
            box.Close()
        Next
    End Sub

    ''' <summary>
    ''' Runs the message loop in 10 ms steps until the condition holds or the deadline passes, then
    ''' checks once more, so a success on the last step still counts. With Function() False it just
    ''' keeps the form running for the given time.
    ''' </summary>
    Private Function Pump(ByVal until As Func(Of Boolean), ByVal seconds As Double) As Boolean
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        Do Until until() OrElse Date.Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return until()
    End Function

    Private Function Find(Of T As Control)(ByVal name As String) As T
        ' Searches nested containers too; indexing (0) throws if no control has that name.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Status() As String
        Return Find(Of Label)("lbl_status").Text
    End Function

    Private Function Sent() As String()
        ' The temp file starts empty, so this returns no lines until the stub records a call.
        Return IO.File.ReadAllLines(log)
    End Function

    <Fact>
    Public Sub SponsorBanner_ShowsItsFiveTextsInTurnEvery3Seconds()
        Dim banner As Label = Find(Of Label)("lbl_sponsor")
        Dim seen As New List(Of String) From {banner.Text}
        Dim started As Date = Date.Now
        ' Six entries means five changes plus the return to the first text; at 3 s per change that
        ' takes about 15 s, hence the 14.5 to 16.5 range and the 17 s cap.
        Pump(Function()
                 If seen.Last() <> banner.Text Then seen.Add(banner.Text)
                 Return seen.Count = 6
             End Function, 17)
        Assert.Equal({"由 NORTHSHOP 赞助", "-> 星河工作室 <-", "-> By Wanderer <-", "-> 在线购买使用PayPal <-", "Click Here...", "由 NORTHSHOP 赞助"}, seen)
        Assert.InRange((Date.Now - started).TotalSeconds, 14.5, 16.5)
    End Sub

    Private Sub Schedule(ByVal action As String, ByVal amount As Integer, Optional ByVal unit As String = "rad_secs")
        Find(Of ComboBox)("txt_action").SelectedItem = action
        Find(Of NumericUpDown)("nm_time").Value = amount
        Find(Of RadioButton)(unit).Checked = True
        Find(Of Button)("bt_accept").PerformClick()
    End Sub

    ' Log off, hibernate and restart with apps leave the window open.
    <Theory>
    <InlineData("重新启动", False, True, "", "计算机将重新启动1秒...", "/f /r", True)>
    <InlineData("关闭", False, False, "", "计算机关闭中1秒...", "/s", True)>
    <InlineData("关闭", True, False, "", "计算机关闭中1秒...", "/p", True)>
    <InlineData("注销", False, False, "bye"" /r ""now", "计算机注销中1秒...", "/l /c ""bye /r now""", False)>
    Public Sub Countdown_SendsTheSwitchesAtZero(ByVal action As String, ByVal skipWarning As Boolean, ByVal force As Boolean, ByVal comment As String, ByVal firstTick As String, ByVal switches As String, ByVal closes As Boolean)
        ' In the rows, chk_ignore turns /s into /p and chk_force adds /f. The embedded quotes in
        ' the typed comment end up removed, so /r stays inside the /c argument. The last column
        ' says whether the form closes itself.
        Find(Of CheckBox)("chk_ignore").Checked = skipWarning
        Find(Of CheckBox)("chk_force").Checked = force
        Find(Of CheckBox)("chk_comment").Checked = comment <> ""
        Find(Of TextBox)("txt_comment").Text = comment
        Schedule(action, 2)
        ' An amount of 2 first shows 1 second left; an empty log at that point proves nothing is
        ' sent before zero.
        Assert.True(Pump(Function() Status() = firstTick, 1.5))
        Assert.Empty(Sent())
        Assert.True(Pump(Function() Sent().Length > 0, 2))
        Assert.Equal({switches}, Sent())
        Assert.Equal(closes, form.IsDisposed)
    End Sub

    <Theory>
    <InlineData("rad_mins", "计算机关闭中59秒...")>
    <InlineData("rad_hours", "计算机关闭中3599秒...")>
    <InlineData("rad_days", "计算机关闭中86399秒...")>
    Public Sub Countdown_UnitMultipliesTheAmount(ByVal unit As String, ByVal firstTick As String)
        ' One unit minus the first tick: 60 s shows 59, 3600 s shows 3599 and 86400 s shows 86399.
        Schedule("关闭", 1, unit)
        Assert.True(Pump(Function() Status() = firstTick, 1.5))
    End Sub

    <Fact>
    Public Sub ExactTime_SendsOnceTheClockPassesIt()
        ' Whole seconds, as the form reads the time; 2 to 3 seconds ahead.
        Dim target As Date = Date.Now.AddSeconds(3)
        ' Subtracting the sub-second ticks drops the fraction; for example 12:00:03.700 becomes
        ' 12:00:03.
        target = target.AddTicks(-(target.Ticks Mod TimeSpan.TicksPerSecond))
        Find(Of DateTimePicker)("dt_date").Value = target
        Find(Of DateTimePicker)("dt_time").Value = target
        Schedule("关闭", 0, "rb_exact")
        Assert.True(Pump(Function() Status().StartsWith("执行"), 1.5))
        ' The expected status uses the current culture's short date and long time formats.
        Assert.Equal("执行" & target.ToString("d") & " " & target.ToLongTimeString(), Status())
        Assert.Empty(Sent())
        Assert.True(Pump(Function() Sent().Length > 0, 4))
        Assert.True(Date.Now > target)
        Assert.Equal({"/s"}, Sent())
        Assert.True(form.IsDisposed)
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("关机")>
    Public Sub InvalidAction_ShowsAnErrorAndSchedulesNothing(ByVal typed As String)
        Dim box As ComboBox = Find(Of ComboBox)("txt_action")
        ' Clearing the selection makes only the typed text count, whether it is empty or not one
        ' of the list's items.
        box.SelectedIndex = -1
        box.Text = typed
        Find(Of Button)("bt_accept").PerformClick()
        Assert.Equal("请选择一个有效的操作！", boxText)
        ' Waits so that any countdown that had started would show in the status or the log.
        Pump(Function() False, 1.5)
        Assert.Equal("按开始接受...", Status())
        Assert.Empty(Sent())
    End Sub

    <Fact>
    Public Sub Abort_StopsTheCountdownAndSendsAbort()
        Schedule("关闭", 2)
        Assert.True(Pump(Function() Status() = "计算机关闭中1秒...", 1.5))
        Find(Of Button)("btn_abort").PerformClick()
        Assert.Equal("按开始接受...", Status())
        ' Waits past the original 2 s deadline, so a countdown that kept running would add /s to
        ' the log.
        Pump(Function() False, 2.5)
        Assert.Equal({"/a"}, Sent())
        Assert.Null(boxText)
        Assert.False(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindow()
        Find(Of Button)("Button2").PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub CommandFailure_ShowsAnErrorAndResetsTheStatus()
        ' A PATH with no shutdown at all, never the machine's own.
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetTempPath() & "no-shutdown")
        ' The failure can only appear when the 1 s countdown reaches zero, hence the 2 s wait for
        ' the box.
        Schedule("关闭", 1)
        Assert.True(Pump(Function() boxText IsNot Nothing, 2))
        Assert.Equal("执行操作时出错!", boxText)
        Assert.True(Pump(Function() Status() = "按开始接受...", 1))
        Assert.False(form.IsDisposed)
    End Sub

End Class
