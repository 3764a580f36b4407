''' <summary>
''' Builds a Windows shutdown command line from the form's choices and runs it after a countdown or
''' at a chosen date and time. The accept click assembles the switches into cline, stores the status
''' text, and stores either a seconds count in timer or a file-time deadline in exactend, then
''' starts Timer2. Each Timer2 tick counts down or checks the clock against exactend; once due, it
''' shells the command and resets that shared state. The abort click clears the same state and
''' cancels any pending system shutdown, while Timer1 independently rotates the banner text.
''' </summary>
Public Class Form1

    Dim cline As String = ""
    Dim statustext As String = ""
    Dim timer As Double = 0
    Public exactend As Long
    Public exactendstring As String

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Static keeps index across ticks, so each tick shows the next of five texts and then
        ' wraps back to 1.
        Static index As Integer = 1
        Select Case index
            Case 1
                lbl_sponsor.Text = "-> 星河工作室 <-"
            Case 2
                lbl_sponsor.Text = "-> By Wanderer <-"
            Case 3
                lbl_sponsor.Text = "-> 在线购买使用PayPal <-"
            Case 4
                lbl_sponsor.Text = "Click Here..."
            Case 5
                lbl_sponsor.Text = "由 NORTHSHOP 赞助"
        End Select
        index += 1
        If (index > 5) Then index = 1
    End Sub

    Private Sub bt_accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_accept.Click
        Dim action As String
        ' Resetting exactend keeps a previous exact-time run from leaving Timer2 in deadline mode.
        exactend = 0
        cline = "shutdown"

        action = txt_action.Text
        ' SelectedIndex below zero rejects typed text that matches no list item.
        If action = "" Or txt_action.SelectedIndex < 0 Then
            MsgBox("请选择一个有效的操作！", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If chk_force.Checked Then cline &= " /f"

        Dim time As Double
        Dim modifier As Integer
        Dim exactdate As Date

        ' modifier converts nm_time into seconds; for example, 5 with minutes checked becomes 300.
        ' In exact mode modifier stays 0, and the deadline drives timing instead.
        If rad_secs.Checked Then
            modifier = 1
        ElseIf rad_mins.Checked Then
            modifier = 60
        ElseIf rad_hours.Checked Then
            modifier = 60 * 60
        ElseIf rad_days.Checked Then
            modifier = 60 * 60 * 24
        ElseIf rb_exact.Checked Then
            Dim strdate As String = String.Format("{0:d}", dt_date.Value)
            Dim strtime As String = dt_time.Value.ToLongTimeString

            ' The date and time texts are joined and converted back to a Date using the current
            ' culture, then kept as a file time for numeric comparison with Date.Now.
            exactdate = strdate & " " & strtime
            exactendstring = strdate & " " & strtime
            exactend = exactdate.ToFileTime
        End If

        time = nm_time.Value

        If time > 0 Then time *= modifier
        Select Case action
            Case "关闭"
                If chk_ignore.Checked Then
                    cline &= " /p"
                Else
                    cline &= " /s"
                End If
                statustext = "计算机关闭中"
            Case "重新启动"
                cline &= " /r"
                statustext = "计算机将重新启动"
            Case "注销"
                cline &= " /l"
                statustext = "计算机注销中"
            Case "休眠状态"
                cline &= " /h"
                statustext = "计算机休眠中"
            Case "重新启动 （还原应用程序）"
                cline &= " /g"
                statustext = "计算机将重新启动"
        End Select
        ' Quotes are stripped from the comment so the /c argument stays a single quoted token.
        If chk_comment.Checked And txt_comment.Text <> "" Then cline &= " /c """ & txt_comment.Text.Replace("""", "") & """"
        lbl_status.Text = "正在执行操作...."
        ' In exact mode timer is only a nonzero placeholder; Timer2 drives it to 0 when the
        ' deadline passes.
        If exactend > 0 Then
            timer = 22
        Else
            timer = time
        End If
        Timer2.Enabled = True
        Timer2.Start()
    End Sub

    Private Sub lbl_sponsor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_sponsor.Click
        Process.Start("http://shop.sample-store.example")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' In deadline mode timer becomes 0 once the current file time exceeds exactend; otherwise
        ' it drops by one per tick.
        If exactend <> 0 Then
            If Date.Now.ToFileTime > exactend Then
                timer = 0
            Else
                timer = 22
            End If
            lbl_status.Text = "执行" & exactendstring
        Else
            timer -= 1

            lbl_status.Text = statustext & timer.ToString & "秒..."
        End If

        If timer <= 0 Then
            Try
                Shell(cline, AppWinStyle.MinimizedFocus)
                ' The form closes after launching, except when the action text contains the
                ' hibernate, log-off or restart-with-applications wording.
                If Not txt_action.Text.Contains("休眠状态") And Not txt_action.Text.Contains("注销") And Not txt_action.Text.Contains("应用程序") Then Me.Close()
            Catch ex As Exception
                MsgBox("执行操作时出错!", MsgBoxStyle.Critical)
            End Try
            ' This reset matches btn_abort, so the next accept starts from empty state.
            cline = ""
            Timer2.Stop()
            Timer2.Enabled = False
            lbl_status.Text = "按开始接受..."
            statustext = ""
            timer = 0
        End If

    End Sub

    Private Sub btn_abort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abort.Click
        cline = ""
        Timer2.Stop()
        Timer2.Enabled = False
        lbl_status.Text = "按开始接受..."
        statustext = ""
        timer = 0
        ' shutdown /a cancels a system shutdown that is already pending, such as one started with
        ' a comment delay.
        Shell("shutdown /a", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets custom display formats for the date and time pickers.
        dt_time.CustomFormat = "HH:mm:ss"
        dt_time.Format = DateTimePickerFormat.Custom
        dt_date.CustomFormat = "dd/MM/yyyy"
        dt_date.Format = DateTimePickerFormat.Custom

    End Sub
End Class
