''' <summary>
''' 在背景图(表盘)上画出时针、分针、秒针，显示最后一次 设置时间 给的时间。允许用户调整时，
''' 可以用鼠标拨动任一指针，小按钮切换上午(AM)/下午(PM)，每次调整都以指针所示的时间引发 时间调整。
''' </summary>
Public Class 可调时钟
    Inherits UserControl

    ''' <summary>
    ''' Raised only by user adjustments through 调整为, never by 设置时间.
    ''' </summary>
    Public Event 时间调整(Dt As Date)

    Public Property 允许用户调整 As Boolean

    Private 时间 As Date
    ''' <summary>
    ''' Also indexes 指针长度 and the pen arrays; it is set only by a press near a hand and reset on
    ''' mouse up.
    ''' </summary>
    Private 拖动的指针 As Integer = -1   '0 时针、1 分针、2 秒针，-1 没有在拖动
    Private ReadOnly 指针长度() As Double = {0.5, 0.75, 0.9}   '占半径的比例
    Private WithEvents 上下午按钮 As New Button

    Public Sub New()
        DoubleBuffered = True
        上下午按钮.Size = New Size(36, 20)
        上下午按钮.Cursor = Cursors.Hand
        Controls.Add(上下午按钮)
        设置时间(Now)
    End Sub

    Public Sub 设置时间(Dt As Date)
        时间 = Dt
        上下午按钮.Text = If(时间.Hour < 12, "AM", "PM")
        Invalidate()
    End Sub

    Private Sub 调整为(Dt As Date)
        设置时间(Dt)
        RaiseEvent 时间调整(Dt)
    End Sub

    Private ReadOnly Property 中心 As PointF
        Get
            Return New PointF(Width / 2, Height / 2)
        End Get
    End Property

    Private ReadOnly Property 半径 As Double
        Get
            ' Half the shorter side, inset by 4 px; the longest hand reaches 0.9 of it.
            Return Math.Min(Width, Height) / 2 - 4
        End Get
    End Property

    '角度从12点方向顺时针算
    Private Function 指针角度(指针 As Integer) As Double
        Select Case 指针
            ' The hour angle includes the minute fraction: 15:30 gives (3 + 0.5) × 30 = 105°.
            Case 0 : Return (时间.Hour Mod 12 + 时间.Minute / 60) * 30
            ' 03:00:30 gives (0 + 0.5) × 6 = 3°.
            Case 1 : Return (时间.Minute + 时间.Second / 60) * 6
            Case Else : Return 时间.Second * 6
        End Select
    End Function

    Private Function 指针端点(指针 As Integer) As PointF
        Dim 弧度 = 指针角度(指针) * Math.PI / 180
        Dim 长度 = 半径 * 指针长度(指针)
        ' The angle runs clockwise from 12 o'clock and screen Y grows downward, so X uses sine and
        ' Y subtracts cosine.
        Return New PointF(中心.X + 长度 * Math.Sin(弧度), 中心.Y - 长度 * Math.Cos(弧度))
    End Function

    Private Function 到指针的距离(P As Point, 指针 As Integer) As Double
        Dim 端点 = 指针端点(指针)
        Dim dx = 端点.X - 中心.X, dy = 端点.Y - 中心.Y
        ' t is the click's projection onto the centre-to-tip segment, clamped to 0..1, so the
        ' distance is to the nearest point of the hand itself.
        Dim t = Math.Max(0, Math.Min(1, ((P.X - 中心.X) * dx + (P.Y - 中心.Y) * dy) / (dx * dx + dy * dy)))
        Return Math.Sqrt((中心.X + t * dx - P.X) ^ 2 + (中心.Y + t * dy - P.Y) ^ 2)
    End Function

    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        上下午按钮.Location = New Point((Width - 上下午按钮.Width) \ 2, CInt(中心.Y + 半径 / 3))
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim 颜色() = {Color.Black, Color.Black, Color.Red}
        Dim 粗细() = {5, 3, 1}
        For 指针 = 0 To 2
            Using 笔 As New Pen(颜色(指针), 粗细(指针))
                笔.StartCap = Drawing2D.LineCap.Round
                笔.EndCap = Drawing2D.LineCap.Round
                e.Graphics.DrawLine(笔, 中心, 指针端点(指针))
            End Using
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Not 允许用户调整 OrElse e.Button <> MouseButtons.Left Then Return
        '按在哪根指针上(8像素以内取最近的)就拖哪根
        Dim 最近 As Double = 8
        ' The loop goes from the second hand down and uses strict <, so on a tie the thinner hand
        ' already chosen keeps the drag.
        For 指针 = 2 To 0 Step -1
            Dim 距离 = 到指针的距离(e.Location, 指针)
            If 距离 < 最近 Then
                最近 = 距离
                拖动的指针 = 指针
            End If
        Next
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If 拖动的指针 < 0 Then Return
        ' Atan2(x, −y) measures clockwise from 12 o'clock; a point straight right of the centre
        ' gives 90°.
        Dim 角度 = Math.Atan2(e.X - 中心.X, 中心.Y - e.Y) * 180 / Math.PI
        If 角度 < 0 Then 角度 += 360
        Dim 时 = 时间.Hour, 分 = 时间.Minute, 秒 = 时间.Second
        Select Case 拖动的指针
            ' Floor picks the hour whose sector holds the angle, so 185° gives 6; minutes and
            ' seconds round instead, so 357° gives 60 Mod 60 = 0.
            Case 0 : 时 = Math.Floor(角度 / 30) Mod 12 + If(时 < 12, 0, 12)
            Case 1 : 分 = Math.Round(角度 / 6) Mod 60
            Case 2 : 秒 = Math.Round(角度 / 6) Mod 60
        End Select
        ' Keeps the date and drops milliseconds.
        Dim 新时间 As New Date(时间.Year, 时间.Month, 时间.Day, 时, 分, 秒)
        ' Moves within the same step raise no event.
        If 新时间 <> 时间 Then 调整为(新时间)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        拖动的指针 = -1
    End Sub

    ''' <summary>
    ''' Moving onto the child button makes the control raise a mouse leave; the base handler runs
    ''' only when the pointer is really outside the client area.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        '移到小按钮上仍在时钟里，不算离开
        If Not ClientRectangle.Contains(PointToClient(MousePosition)) Then MyBase.OnMouseLeave(e)
    End Sub

    Private Sub 上下午按钮_Click(sender As Object, e As EventArgs) Handles 上下午按钮.Click
        ' Adding or subtracting 12 hours switches AM and PM on the same date.
        If 允许用户调整 Then 调整为(时间.AddHours(If(时间.Hour < 12, 12, -12)))
    End Sub
End Class
