''' <summary>
''' Gates cancelling a pending timed shutdown on Form1 behind a password compared against 密码. A
''' correct entry stops Form1's timer and re-enables its scheduling controls; too many failures
''' disable Form1's cancel button instead.
''' </summary>
Public Class 密码检查

    ''' <summary>
    ''' Closing only hides the form, so this instance and its static counter survive.
    ''' </summary>
    Private Sub 密码检查_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True '阻止窗体关闭
        Me.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Static keeps the count across clicks; messages show 3, 2, 1, 0 before each decrement.
        Static 次数 As Integer = 3
        If Me.密码文本框.Text <> 密码 Then
            MsgBox("密码错误！您还有" & 次数 & "次机会重新输入", vbInformation, "错误")
            次数 -= 1
            Me.密码文本框.Text = ""
            ' Reached on the fourth consecutive wrong entry.
            If 次数 < 0 Then
                ' Disabling the cancel button blocks further attempts; the counter resets for the
                ' dialog's next use.
                Form1.取消定时按钮.Enabled = False
                次数 = 3
                Me.Close()
            End If
            Exit Sub

        End If

        Form1.定时关机定时器.Enabled = False
        Form1.关机按钮.Enabled = True
        Form1.注销按钮.Enabled = True
        Form1.重启按钮.Enabled = True
        Form1.复选框2.Enabled = True
        Form1.密码文本框.Enabled = True
        Form1.取消定时按钮.Enabled = False
        Form1.单选框5.Enabled = True
        Form1.单选框6.Enabled = True
        ' Only one input pair stays enabled: date/time when 单选框5 is checked, otherwise the
        ' minute/second delay.
        If Form1.单选框5.Checked = True Then
            Form1.日期文本框.Enabled = True
            Form1.时间文本框.Enabled = True
            Form1.延时分文本框.Enabled = False
            Form1.延时秒文本框.Enabled = False
        Else
            Form1.日期文本框.Enabled = False
            Form1.时间文本框.Enabled = False
            Form1.延时分文本框.Enabled = True
            Form1.延时秒文本框.Enabled = True
        End If

        Form1.剩余文本框.Text = 0
        Form1.密码文本框.Text = ""
        Form1.剩余时间标签.Text = "剩余时间(秒)"
        Form1.复选框2.Checked = False
        Form1.密码文本框.Enabled = False

        ' Close only hides the form, so the message box still appears and the counter still
        ' resets.
        Me.Close()
        MsgBox("您已经取消任务", vbOKOnly, "定时关机")
        次数 = 3


    End Sub

    ''' <summary>
    ''' Hiding here leaves 次数 unchanged, so failed attempts carry over to the next showing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.密码文本框.Text = ""
        Me.Visible = False

    End Sub
End Class
