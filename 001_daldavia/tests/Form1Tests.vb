''' <summary>
''' Tests Form1 end to end: each test opens a fresh form with 打开新窗体, drives its controls on the UI
''' thread through 运行 or 运行并应答, then checks control state and the texts of the message boxes
''' collected along the way. Password dialogs are answered by queued actions, built with 输入 for
''' typed passwords. PNG renderings from 画面 and 密码画面 show whether password characters are masked. 鼠标
''' calls the clock's protected mouse handlers by reflection, at points placed with 时钟上的点, to drag
''' the hands.
''' </summary>
Public Class Form1Tests

    '延时60秒关机，给了 密码 就先设定密码
    Private Shared Sub 开始延时任务(窗体 As Form1, Optional 密码 As String = Nothing)
        ' The password box is filled before the delay option and the shutdown button are clicked,
        ' so the task starts already guarded by the password.
        If 密码 IsNot Nothing Then
            窗体.复选框2.Checked = True
            窗体.密码文本框.Text = 密码
        End If
        窗体.单选框6.PerformClick()
        窗体.延时秒文本框.Text = "60"
        窗体.关机按钮.PerformClick()
    End Sub

    ''' <summary>
    ''' Each returned action answers one showing of the password dialog: it types the password and
    ''' presses Button1.
    ''' </summary>
    Private Shared Function 输入(密码 As String) As Action(Of 密码检查)
        Return Sub(对话框)
                   对话框.密码文本框.Text = 密码
                   对话框.Button1.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Rendering to PNG bytes lets two screenshots be compared with Assert.Equal on the arrays.
    ''' </summary>
    Private Shared Function 画面(控件 As Control) As Byte()
        Using 图 As New Bitmap(控件.Width, 控件.Height), 流 As New IO.MemoryStream
            控件.DrawToBitmap(图, 控件.ClientRectangle)
            图.Save(流, Imaging.ImageFormat.Png)
            Return 流.ToArray()
        End Using
    End Function

    '框里先后输入两个一样长的密码时的画面；密码遮住了，两幅就一样
    Private Shared Function 密码画面(框 As TextBox) As Byte()()
        ' The two passwords have the same length but different characters, so equal images can
        ' only mean the characters are masked.
        Return {"abc", "xyz"}.Select(Function(密码)
                                        框.Text = 密码
                                        Return 画面(框)
                                    End Function).ToArray()
    End Function

    Private Shared Sub 鼠标(时钟 As 可调时钟, 事件 As String, P As PointF)
        ' The protected On<event> method on Control is found by reflection and called with a
        ' left-button, single-click argument; the float coordinates are converted to whole pixels.
        GetType(Control).GetMethod("On" & 事件, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(时钟, {New MouseEventArgs(MouseButtons.Left, 1, P.X, P.Y, 0)})
    End Sub

    '时钟上离中心 距离、从12点方向顺时针 角度 的点
    Private Shared Function 时钟上的点(时钟 As 可调时钟, 角度 As Double, 距离 As Double) As PointF
        Dim 弧度 = 角度 * Math.PI / 180
        ' Uses the same sine/minus-cosine formula as the clock's 指针端点, so a point at a hand's
        ' angle lies on that hand.
        Return New PointF(时钟.Width / 2 + 距离 * Math.Sin(弧度), 时钟.Height / 2 - 距离 * Math.Cos(弧度))
    End Function

    <Fact>
    Public Sub 窗口打开后每秒刷新当前时间和时钟()
        Dim 窗体 = 打开新窗体()
        Dim 画面1 As Byte() = Nothing
        运行(Sub() 画面1 = 画面(窗体.可调时钟1))
        ' Sleeps off the UI thread so the form's refresh timer can tick before the second
        ' screenshot.
        Threading.Thread.Sleep(1500)
        运行(Sub()
               Assert.StartsWith(Format(Now, "yyyy年MM月dd日"), 窗体.当前时间文本框.Text)
               Assert.NotEqual(画面1, 画面(窗体.可调时钟1))
           End Sub)
    End Sub

    <Fact>
    Public Sub 设定时间关机开始倒计时_已过的时间被拒绝()
        Dim 窗体 = 打开新窗体()
        Dim 消息 = 运行并应答(Sub()
                              ' A target five minutes ahead leaves 298 to 300 seconds, which
                              ' allows for seconds passing during the step.
                              Dim 目标 = Now.AddMinutes(5)
                              窗体.日期文本框.Value = 目标.Date
                              窗体.时间文本框.Value = 目标
                              窗体.关机按钮.PerformClick()
                              Assert.InRange(CInt(窗体.剩余文本框.Text), 298, 300)
                              Assert.Equal("关机倒计时(秒)", 窗体.剩余时间标签.Text)
                              Assert.False(窗体.时间文本框.Enabled)
                              Assert.True(窗体.定时关机定时器.Enabled)
                          End Sub)
        ' A valid future time starts the countdown without any message box.
        Assert.Empty(消息)

        窗体 = 打开新窗体()
        消息 = 运行并应答(Sub()
                          窗体.时间文本框.Value = Now.AddMinutes(-5)
                          窗体.日期文本框.Value = 窗体.时间文本框.Value.Date
                          窗体.重启按钮.PerformClick()
                          ' A past time is rejected: the remaining count stays "0" and the restart
                          ' button stays enabled.
                          Assert.Equal("0", 窗体.剩余文本框.Text)
                          Assert.True(窗体.重启按钮.Enabled)
                      End Sub)
        Assert.Equal({"您的时间设置有误，请重新设置！"}, 消息)
    End Sub

    <Fact>
    Public Sub 延时只收数字_零被拒绝()
        Dim 窗体 = 打开新窗体()
        Dim 消息 = 运行并应答(Sub()
                              窗体.单选框6.PerformClick()
                              Assert.False(窗体.可调时钟1.Enabled)
                              ' OnKeyPress is protected, so it is called by reflection; Handled is
                              ' expected to be True only for 'a', meaning letters are blocked and
                              ' digits pass.
                              Dim 按键 = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                              For Each 键 In "a5"
                                  Dim e As New KeyPressEventArgs(键)
                                  按键.Invoke(窗体.延时分文本框, {e})
                                  Assert.Equal(键 = "a"c, e.Handled)
                              Next
                              窗体.延时分文本框.Text = "0"
                              窗体.注销按钮.PerformClick()
                              ' A zero delay is rejected; 1 minute 30 seconds then gives 60 + 30 =
                              ' 90.
                              Assert.Equal("0", 窗体.剩余文本框.Text)
                              窗体.延时分文本框.Text = "1"
                              窗体.延时秒文本框.Text = "30"
                              窗体.注销按钮.PerformClick()
                              Assert.Equal("90", 窗体.剩余文本框.Text)
                              Assert.Equal("注销倒计时(秒)", 窗体.剩余时间标签.Text)
                              Assert.False(窗体.延时分文本框.Enabled)
                          End Sub)
        Assert.Equal({"您的时间设置有误，请重新设置！"}, 消息)
    End Sub

    <Fact>
    Public Sub 无密码时取消定时()
        Dim 窗体 = 打开新窗体()
        Dim 消息 = 运行并应答(Sub()
                              开始延时任务(窗体)
                              窗体.取消定时按钮.PerformClick()
                              Assert.Equal("0", 窗体.剩余文本框.Text)
                              Assert.False(窗体.定时关机定时器.Enabled)
                              Assert.True(窗体.关机按钮.Enabled)
                              Assert.True(窗体.延时秒文本框.Enabled)
                          End Sub)
        Assert.Equal({"您已经取消任务"}, 消息)
    End Sub

    <Fact>
    Public Sub 有密码时要输对密码才取消()
        Dim 窗体 = 打开新窗体()
        Dim 对话框画面 As Byte()() = Nothing
        Dim 消息 = 运行并应答(Sub()
                              窗体.复选框2.Checked = True
                              Dim 主窗画面 = 密码画面(窗体.密码文本框)
                              ' Equal renderings show the main window masks the password.
                              Assert.Equal(主窗画面(0), 主窗画面(1))
                              开始延时任务(窗体, "abc")
                              窗体.取消定时按钮.PerformClick()
                              ' The first dialog is dismissed with Button2, so the task keeps
                              ' running; the second click meets "x" (one error message) and then
                              ' "abc", which cancels.
                              Assert.Equal("60", 窗体.剩余文本框.Text)
                              窗体.取消定时按钮.PerformClick()
                              Assert.Equal("0", 窗体.剩余文本框.Text)
                              Assert.False(窗体.定时关机定时器.Enabled)
                              ' A successful cancel also clears the password option.
                              Assert.False(窗体.复选框2.Checked)
                          End Sub,
                          Sub(对话框)
                              对话框画面 = 密码画面(对话框.密码文本框)
                              对话框.Button2.PerformClick()
                          End Sub, 输入("x"), 输入("abc"))
        Assert.Equal({"密码错误！您还有3次机会重新输入", "您已经取消任务"}, 消息)
        Assert.Equal(对话框画面(0), 对话框画面(1))
    End Sub

    <Fact>
    Public Sub 第四次输错密码锁住取消定时()
        Dim 窗体 = 打开新窗体()
        Dim 消息 = 运行并应答(Sub()
                              开始延时任务(窗体, "abc")
                              窗体.取消定时按钮.PerformClick()
                              ' Four wrong entries give messages counting 3, 2, 1, 0, then the
                              ' cancel button is disabled while the countdown keeps running.
                              Assert.False(窗体.取消定时按钮.Enabled)
                              Assert.True(窗体.定时关机定时器.Enabled)
                          End Sub, 输入("x"), 输入("x"), 输入("x"), 输入("x"))
        Assert.Equal({3, 2, 1, 0}.Select(Function(n) "密码错误！您还有" & n & "次机会重新输入"), 消息)
    End Sub

    <Fact>
    Public Sub 任务进行中不能关闭窗口()
        Dim 窗体 = 打开新窗体()
        Dim 消息 = 运行并应答(Sub()
                              开始延时任务(窗体)
                              窗体.Close()
                              ' Close is refused while a task runs, with a message; after a cancel
                              ' the form closes and is disposed.
                              Assert.False(窗体.IsDisposed)
                              窗体.取消定时按钮.PerformClick()
                              窗体.Close()
                              Assert.True(窗体.IsDisposed)
                          End Sub)
        Assert.Equal({"请取消任务，然后退出！", "您已经取消任务"}, 消息)
    End Sub

    <Fact>
    Public Sub 拨动时钟设定时间_小按钮切换上下午()
        Dim 窗体 = 打开新窗体()
        运行(Sub()
               Dim 时钟 = 窗体.可调时钟1
               时钟.设置时间(Today.AddHours(3).AddSeconds(30))
               鼠标(时钟, "MouseDown", 时钟上的点(时钟, 3, 60))   '分针此时指向3度
               鼠标(时钟, "MouseMove", 时钟上的点(时钟, 90, 60))
               鼠标(时钟, "MouseUp", 时钟上的点(时钟, 90, 60))
               Assert.Equal("03:15:30", 窗体.时间文本框.Value.ToString("HH:mm:ss"))
               时钟.Controls.OfType(Of Button).Single().PerformClick()
               Assert.Equal("15:15:30", 窗体.时间文本框.Value.ToString("HH:mm:ss"))
           End Sub)
    End Sub

    <Fact>
    Public Sub 拨动时针保持上下午()
        Dim 窗体 = 打开新窗体()
        运行(Sub()
               Dim 时钟 = 窗体.可调时钟1
               时钟.设置时间(Today.AddHours(15))
               鼠标(时钟, "MouseDown", 时钟上的点(时钟, 90, 30))
               鼠标(时钟, "MouseMove", 时钟上的点(时钟, 185, 30))
               Assert.Equal("18:00:00", 窗体.时间文本框.Value.ToString("HH:mm:ss"))
           End Sub)
    End Sub
End Class
