<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 测试辅助：程序的窗体(默认实例每个线程各一份)都在一个有消息循环的线程上运行；
''' 步骤弹出的模态窗口由定时器应答：消息框记下文字后关闭，密码检查 依次交给给定的操作。
''' </summary>
Friend Module 界面
    ''' <summary>
    ''' Every step is marshalled through this control's Invoke onto the one STA thread that owns all
    ''' the forms.
    ''' </summary>
    Private ReadOnly 线程控件 As Control = 启动线程()

    Private Function 启动线程() As Control
        Dim 控件 As Control = Nothing
        ' The caller waits until the control exists, because Invoke needs its window handle.
        Dim 就绪 As New Threading.ManualResetEventSlim
        Dim 线程 As New Threading.Thread(Sub()
                                           控件 = New Control
                                           控件.CreateControl()
                                           就绪.Set()
                                           ' Application.Run with no form keeps a message loop
                                           ' alive for the whole run; the thread is a background
                                           ' thread, so it does not block process exit.
                                           Application.Run()
                                       End Sub)
        线程.IsBackground = True
        线程.SetApartmentState(Threading.ApartmentState.STA)
        线程.Start()
        就绪.Wait()
        Return 控件
    End Function

    ''' <summary>换上新的 Form1 与 密码检查 默认实例，打开 Form1。</summary>
    Function 打开新窗体() As Form1
        Dim 窗体 As Form1 = Nothing
        运行(Sub()
               ' Clearing the default instances makes the next access create new ones, so each
               ' test starts with a fresh Form1 and a fresh 密码检查.
               daldavia.My.MyProject.Forms.Form1 = Nothing
               daldavia.My.MyProject.Forms.密码检查 = Nothing
               窗体 = daldavia.My.MyProject.Forms.Form1
               Cursor.Position = Screen.PrimaryScreen.Bounds.Location   '鼠标不在时钟上
               窗体.StartPosition = FormStartPosition.Manual
               窗体.Location = New Point(100, 100)
               窗体.Show()
           End Sub)
        Return 窗体
    End Function

    Sub 运行(步骤 As Action)
        线程控件.Invoke(步骤)
    End Sub

    ''' <summary>运行 步骤，返回其间弹出的消息框的文字。</summary>
    Function 运行并应答(步骤 As Action, ParamArray 密码检查操作() As Action(Of 密码检查)) As List(Of String)
        Dim 消息 As New List(Of String)
        Dim 操作 As New Queue(Of Action(Of 密码检查))(密码检查操作)
        ' The private text field is read by reflection; its declaring type also serves to
        ' recognise open message boxes.
        Dim 文字 = Type.GetType("System.Windows.Forms.MessageBox+MessageBoxForm, System.Windows.Forms").GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        运行(Sub()
               ' The step blocks the UI thread, but this timer still ticks inside the modal loops
               ' of the message boxes and dialogs the step opens.
               Using 定时器 As New Timer With {.Interval = 50}
                   AddHandler 定时器.Tick,
                       Sub()
                           Dim 可见 = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
                           Dim 消息框 = 可见.FirstOrDefault(Function(f) 文字.DeclaringType.IsInstanceOfType(f))
                           Dim 对话框 = 可见.OfType(Of 密码检查).FirstOrDefault()
                           ' Message boxes are answered before dialogs; a dialog with no queued
                           ' action left stays open.
                           If 消息框 IsNot Nothing Then
                               消息.Add(文字.GetValue(消息框))
                               消息框.Close()
                           ElseIf 对话框 IsNot Nothing AndAlso 操作.Count > 0 Then
                               线程控件.BeginInvoke(操作.Dequeue(), 对话框)
                           End If
                       End Sub
                   定时器.Start()
                   步骤()
               End Using
           End Sub)
        ' Texts are in the order the boxes appeared.
        Return 消息
    End Function
End Module
