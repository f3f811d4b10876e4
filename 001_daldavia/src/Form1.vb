''' <summary>
''' Schedules a forced power-off, log-off or reboot, either at a chosen date and time or after a
''' delay in minutes and seconds. Each action button stores its action in 判断, then 计算剩余时间 turns the
''' settings into a count held as text in 剩余文本框, locks the inputs and starts 定时关机定时器. Each tick
''' lowers that count, and once it drops below zero DoExitWin runs with the flags for 判断. 剩余文本框 also
''' marks a pending task: closing is refused while it is non-zero, and cancelling resets it to 0. A
''' second timer refreshes the current-time display and moves 可调时钟1 to the current time unless the
''' mouse is over it, while the clock's 时间调整 event feeds 时间文本框.
''' </summary>
Public Class Form1

    '调用API，系统自带的关机功能  
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Friend Structure TokPriv1Luid
        ''' <summary>
        ''' Laid out as a one-entry TOKEN_PRIVILEGES: a count, then one LUID with its attributes.
        ''' Pack 1 keeps Luid directly after Count with no padding.
        ''' </summary>
        Dim Count As Integer
        Dim Luid As Long
        Dim Attr As Integer
    End Structure
    Friend Declare Function GetCurrentProcess Lib "kernel32.dll" Alias _
            "GetCurrentProcess" () As IntPtr
    Friend Declare Function OpenProcessToken Lib "advapi32.dll" Alias _
            "OpenProcessToken" (ByVal h As IntPtr,
            ByVal acc As Integer,
            ByRef phtok As IntPtr) As Boolean
    ''' <summary>
    ''' Passing Nothing as host looks the privilege up on the local system.
    ''' </summary>
    Friend Declare Function LookupPrivilegeValue Lib "advapi32.dll" Alias _
           "LookupPrivilegeValue" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal host As String,
           ByVal name As String,
           ByRef pluid As Long) As Boolean
    Friend Declare Function AdjustTokenPrivileges Lib "advapi32.dll" Alias _
           "AdjustTokenPrivileges" (ByVal htok As IntPtr,
           ByVal disall As Boolean,
           ByRef newst As TokPriv1Luid,
           ByVal len As Integer,
           ByVal prev As IntPtr,
           ByVal relen As IntPtr) As Boolean
    Friend Declare Function ExitWindowsEx Lib "user32.dll" Alias _
           "ExitWindowsEx" (ByVal flg As Integer,
           ByVal rea As Integer) As Boolean
    Friend Declare Function CloseHandle Lib "kernel32.dll" Alias _
           "CloseHandle" (ByVal h As IntPtr) As Boolean

    ''' <summary>
    ''' These constants carry the Windows API values that the calls below expect.
    ''' </summary>
    Friend Const SE_PRIVILEGE_ENABLED As Integer = &H2
    Friend Const TOKEN_QUERY As Integer = &H8
    Friend Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    Friend Const SE_SHUTDOWN_NAME As String = "SeShutdownPrivilege"
    ''' <summary>
    ''' EWX_LOGOFF is zero, so EWX_LOGOFF Or EWX_FORCE is just &amp;H4, and log-off is the action
    ''' used when no other action bit is set.
    ''' </summary>
    Friend Const EWX_LOGOFF As Integer = &H0
    Friend Const EWX_SHUTDOWN As Integer = &H1
    Friend Const EWX_REBOOT As Integer = &H2
    Friend Const EWX_FORCE As Integer = &H4
    Friend Const EWX_POWEROFF As Integer = &H8
    Friend Const EWX_FORCEIFHUNG As Integer = &H10
    ''' <summary>
    ''' Shutdown, reboot and power-off need SeShutdownPrivilege enabled on this process's token, so
    ''' it is enabled before ExitWindowsEx. The results are never checked, so a failed call is not
    ''' reported.
    ''' </summary>
    Private Shared Sub DoExitWin(ByVal flg As Integer)
        Dim hproc As IntPtr = GetCurrentProcess()
        Dim htok As IntPtr = IntPtr.Zero
        ' &H20 Or &H8 = &H28 asks for the token rights needed to enable a privilege; htok is
        ' filled through ByRef.
        OpenProcessToken(hproc,
                                    TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, htok)

        Dim tkp As New TokPriv1Luid
        tkp.Count = 1
        ' LookupPrivilegeValue overwrites this through its ByRef argument with the LUID of
        ' SeShutdownPrivilege.
        tkp.Luid = 0
        tkp.Attr = SE_PRIVILEGE_ENABLED
        LookupPrivilegeValue(Nothing, SE_SHUTDOWN_NAME, tkp.Luid)
        ' False means apply tkp rather than disable every privilege; length 0 and null pointers
        ' mean the previous state is not returned.
        AdjustTokenPrivileges(htok, False, tkp, 0,
                         IntPtr.Zero, IntPtr.Zero)
        ' The privilege is enabled on the process token itself, so closing this handle before
        ' ExitWindowsEx does not undo it.
        CloseHandle(htok)
        ExitWindowsEx(flg, 0)
    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The text is converted to a number here, and it stays non-zero only while a countdown is
        ' running.
        If 剩余文本框.Text <> 0 Then
            e.Cancel = True
            MsgBox("请取消任务，然后退出！", vbInformation, "退出")
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        日期文本框.Value = Format(Now(), "yyyy年MM月dd日")   '初始化日期
    End Sub
    ''' <summary>
    ''' Shared by both delay boxes, so each key press checks both boxes. Any key other than a digit
    ''' or Backspace is discarded by setting Handled.
    ''' </summary>
    Private Sub 限制输入_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles 延时分文本框.KeyPress, 延时秒文本框.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then ' 如果是数字键和退格键
            e.Handled = False
            ' The leading "0" is cleared before the key is inserted, so with "0" showing, typing 5
            ' gives "5" rather than "05".
            If Mid(延时分文本框.Text, 1, 1) = "0" Then
                延时分文本框.Text = ""
            End If '当第一次输入0的时候清空文本框
            If Mid(延时秒文本框.Text, 1, 1) = "0" Then
                延时秒文本框.Text = ""
            End If
            Return
        Else '如果不是数字键
            e.Handled = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Set-time mode: only the date, time and clock inputs are usable. 单选框6_Click below applies the
    ''' reverse.
    ''' </summary>
    Private Sub 单选框5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单选框5.Click
        If 单选框5.Checked = True Then
            延时分文本框.Enabled = False
            延时秒文本框.Enabled = False
            日期文本框.Enabled = True
            时间文本框.Enabled = True
            可调时钟1.Enabled = True
        Else
            延时分文本框.Enabled = True
            延时秒文本框.Enabled = True
            日期文本框.Enabled = False
            时间文本框.Enabled = False '单击设定时间、延时时间互相切换         
        End If
    End Sub
    Private Sub 单选框6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单选框6.Click
        If 单选框6.Checked = True Then
            延时分文本框.Enabled = True
            延时秒文本框.Enabled = True
            日期文本框.Enabled = False
            时间文本框.Enabled = False
            可调时钟1.Enabled = False
        Else
            延时分文本框.Enabled = False
            延时秒文本框.Enabled = False
            日期文本框.Enabled = True
            时间文本框.Enabled = True '单击设定时间、延时时间互相切换
        End If
    End Sub
    ''' <summary>
    ''' 计算剩余时间 reads the password only while this box is ticked, so the box and the check mark stay
    ''' in step.
    ''' </summary>
    Private Sub 复选框2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复选框2.CheckedChanged
        If 复选框2.Checked = True Then
            密码文本框.Enabled = True
            密码文本框.Focus()
        Else
            密码文本框.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' 判断 must be set before the countdown starts, because the tick handler picks the exit action
    ''' from it.
    ''' </summary>
    Private Sub 关机按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关机按钮.Click
        判断 = "关机"
        剩余时间标签.Text = "关机倒计时(秒)"
        计算剩余时间()
        取消定时按钮.Focus()
    End Sub
    ''' <summary>
    ''' Same sequence as 关机按钮_Click; only the stored action and the label text differ.
    ''' </summary>
    Private Sub 注销按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 注销按钮.Click
        判断 = "注销"
        剩余时间标签.Text = "注销倒计时(秒)"
        计算剩余时间()
        取消定时按钮.Focus()
    End Sub
    Private Sub 重启按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重启按钮.Click
        判断 = "重启"
        剩余时间标签.Text = "重启倒计时(秒)"
        计算剩余时间()
        取消定时按钮.Focus()
    End Sub
    ''' <summary>
    ''' Without password protection this stops the timer, restores the controls for the current mode
    ''' and zeroes 剩余文本框, which also lets the form close again.
    ''' </summary>
    Private Sub 取消定时按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 取消定时按钮.Click
        If 复选框2.Checked = True Then '选中才会跳出窗口，否则会被直接取消
            密码检查.ShowDialog()
            ' Mono re-enables the forms a dialog disabled only when it closes; this one only hides.
            Me.Enabled = True
        Else
            定时关机定时器.Enabled = False
            关机按钮.Enabled = True
            注销按钮.Enabled = True
            重启按钮.Enabled = True
            复选框2.Enabled = True
            取消定时按钮.Enabled = False  '取消后激活一部分控件
            单选框5.Enabled = True
            单选框6.Enabled = True
            If 单选框5.Checked = True Then   '如果是按照设定时间来关机
                日期文本框.Enabled = True
                时间文本框.Enabled = True
                延时分文本框.Enabled = False
                延时秒文本框.Enabled = False
                单选框5.Focus()
            Else   '如果按照延时时间来关机
                日期文本框.Enabled = False
                时间文本框.Enabled = False
                延时分文本框.Enabled = True
                延时秒文本框.Enabled = True
                单选框6.Focus()
            End If
            剩余文本框.Text = 0
            剩余时间标签.Text = "剩余时间(秒)"
            MsgBox("您已经取消任务", vbOKOnly, "定时关机") '很关键一点，全部清零
        End If
    End Sub
    Private Sub 计算剩余时间()
        ' The password is captured when the countdown starts, while the box is still editable.
        If 复选框2.Checked = True Then
            密码 = 密码文本框.Text
        End If    '密码赋值，如果选中密码框的话
        If 单选框5.Checked = True Then   '设定时间模式
            ' The date comes from the date picker and the time from the time picker. For a time of
            ' 13:45:00, the 11 date characters end before the space, so Mid(…,12,9) returns "
            ' 13:45:00", leading space included, and the joined string is then converted to Date.
            Dim 时间差 As Date = Format(日期文本框.Value, "yyyy年MM月dd日") & " " & Mid(Format(时间文本框.Value, "yyyy年MM月dd日 HH:mm:ss"), 12, 9)
            剩余文本框.Text = DateDiff("s", Now(), 时间差)   '获取剩余时间，如果是在设定时间基础上
            ' A target that is now or already past gives zero or a negative count and falls to the
            ' error branch.
            If 剩余文本框.Text > 0 Then
                关机按钮.Enabled = False
                注销按钮.Enabled = False
                重启按钮.Enabled = False
                取消定时按钮.Enabled = True
                定时关机定时器.Enabled = True
                复选框2.Enabled = False
                密码文本框.Enabled = False
                单选框5.Enabled = False
                单选框6.Enabled = False
                日期文本框.Enabled = False
                时间文本框.Enabled = False
                延时分文本框.Enabled = False
                延时秒文本框.Enabled = False     '完全锁定，只留下取消定时按钮
            Else
                剩余时间标签.Text = "剩余时间(秒)"
                剩余文本框.Text = 0
                MsgBox("您的时间设置有误，请重新设置！", vbOKOnly, "定时关机")
            End If
        Else   '延时时间模式
            剩余文本框.Text = Val(延时分文本框.Text) * 60 + Val(延时秒文本框.Text) '获取剩余时间，如果是在连续相加的基础上
            ' Val turns a blank box into 0, so two blank boxes give 0 and are rejected. 2 minutes
            ' 5 seconds gives 2*60+5 = 125.
            If 剩余文本框.Text > 0 Then
                关机按钮.Enabled = False
                注销按钮.Enabled = False
                重启按钮.Enabled = False
                取消定时按钮.Enabled = True
                定时关机定时器.Enabled = True
                复选框2.Enabled = False
                密码文本框.Enabled = False
                单选框5.Enabled = False
                单选框6.Enabled = False
                日期文本框.Enabled = False
                时间文本框.Enabled = False
                延时分文本框.Enabled = False
                延时秒文本框.Enabled = False
            Else
                剩余时间标签.Text = "剩余时间(秒)"
                剩余文本框.Text = 0
                MsgBox("您的时间设置有误，请重新设置！", vbOKOnly, "定时关机")
            End If
        End If   '连续相加设定！就是like这样，延3分钟20秒触发关机倒计时
    End Sub
    ''' <summary>
    ''' Counting from 125, the value first falls below zero on the 126th tick, and that tick runs
    ''' the action.
    ''' </summary>
    Private Sub 定时关机定时器_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 定时关机定时器.Tick
        剩余文本框.Text -= 1
        If 剩余文本框.Text < 0 Then
            ' If 判断 matches no case, nothing runs, but the timer is still stopped below.
            Select Case 判断     '这个是判断到底关机、注销、还是重启
                Case "关机"
                    ' Forcing closes other programs without asking them.
                    DoExitWin(EWX_POWEROFF Or EWX_FORCE) 'forced poweroff system 强制关闭系统.
                Case "注销"
                    DoExitWin(EWX_LOGOFF Or EWX_FORCE)  'forced logoff 强制注销.
                Case "重启"
                    DoExitWin(EWX_REBOOT Or EWX_FORCE)  'forced reboot 强制重启.
            End Select
            定时关机定时器.Enabled = False '不加此，会造成无限关机
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the current-time text and keeps the adjustable clock following real time.
    ''' </summary>
    Private Sub 电脑空闲定时器_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 电脑空闲定时器.Tick
        系统日期 = Format(Now(), "yyyy年MM月dd日")
        系统时间 = Format(Now(), "HH:mm:ss")    '定义获取系统当前时间的函数方法
        当前时间文本框.Text = 系统日期 & "   " & 系统时间
        ' While the mouse is over the clock, updates pause, so the user's adjustment is not
        ' overwritten by the next tick.
        If 鼠标在时钟上 = False Then
            可调时钟1.设置时间(Now)
        End If
    End Sub

    ''' <summary>
    ''' Set by the clock's MouseEnter and MouseLeave handlers and read by 电脑空闲定时器_Tick.
    ''' </summary>
    Private 鼠标在时钟上 As Boolean = False

    ''' <summary>
    ''' Copies the clock's adjusted time into 时间文本框, which is the source of the target time in
    ''' set-time mode.
    ''' </summary>
    Private Sub 可调时钟1_时间调整_1(Dt As Date) Handles 可调时钟1.时间调整
        Me.时间文本框.Value = Dt
    End Sub

    Private Sub 可调时钟1_MouseEnter(sender As Object, e As EventArgs) Handles 可调时钟1.MouseEnter
        鼠标在时钟上 = True
    End Sub

    Private Sub 可调时钟1_MouseLeave(sender As Object, e As EventArgs) Handles 可调时钟1.MouseLeave
        鼠标在时钟上 = False
    End Sub
End Class
