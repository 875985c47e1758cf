' Snaps typed entries to the nearest item in a list and lets the user drag two handles on a
' limiter graph to drive the threshold and ratio selectors. It also computes a 51-point soft-knee
' limiter curve into lim, sends mode, source, feedback and effect selections as byte arrays
' through CommandSend, and keeps one of the P, LS or HS buttons highlighted per EQ band. LimRect,
' LimEnableDrag and LimOldPosition are shared by the mouse handlers: MouseDown arms a handle,
' MouseMove moves it and updates the selectors picked by Limiteroffset, and MouseUp disarms both
' handles. EQoffset shifts every band index taken from a sender's tag.
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label text for the high/low-pass Q trackbars, indexed directly by the trackbar value, so it
    ''' must cover the whole trackbar range.
    ''' </summary>
    Private HLPF_QTab() As String  '定义高低通滤波器Q值列表
    ''' <summary>
    ''' Numeric strings read with CDbl; the drag code uses entries 0 to 40, in the reverse order of
    ''' the ratio selector's items.
    ''' </summary>
    Private LimiterRatio() As String
    Private TypePArray As ArrayList  '保存类型为P的Button
    Private TypeLSArray As ArrayList  '保存类型为LS的Button
    Private TypeHSArray As ArrayList  '保存类型为HS的Button
    Private WorkModeSelect As Byte
    ''' <summary>
    ''' Two drag handles: 0 sits on the diagonal X = 130 - Y and sets the threshold; 1 stays at X =
    ''' 130 and its height above handle 0 sets the ratio.
    ''' </summary>
    Private LimRect() As Rectangle
    Private LimEnableDrag() As Boolean '是否在拖放
    Private LimOldPosition() As Point
    Private Limiteroffset As Byte '补偿器变量缓冲Buff的偏移量
    ''' <summary>
    ''' Output of Limiter_compute: one output level for each input level from -30 to 20, so it needs
    ''' at least 51 elements.
    ''' </summary>
    Private lim() As Double
    Public EchoRevEQNo As Byte

    ''' <summary>
    ''' On Enter, strips anything after the first space and a trailing "ms", then selects the item
    ''' whose number is closest to the typed one. For example, "12ms" against "10ms" and "15ms"
    ''' gives distances 2 and 3, so "10ms" is chosen. Text that starts with a space only moves
    ''' focus.
    ''' </summary>
    Private Sub LimAttTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            Dim MiniNumber As Double = 100000

            Dim index As Integer = 0
            Dim str As String = LCase(sender.Text)
            If Microsoft.VisualBasic.Left(str, 1) = " " Then
                SendKeys.Send("{tab}")
                Exit Sub
            End If
            Dim n As Integer = InStr(str, " ") '获取空格的位置检测值
            '获取空格字符前面的字符串
            If n <> 0 Then str = Microsoft.VisualBasic.Left(str, n - 1)
            If Microsoft.VisualBasic.Right(str, 2) = "ms" Then
                str = Microsoft.VisualBasic.Left(str, str.Length - 2)
            End If

            Dim ti As Object
            For ti = 0 To sender.Items.Count - 1
                ' Each item is assumed to end in a two-character unit. If the typed text or an
                ' item fails to parse, a message is shown and the selection is left as it was.
                Dim strtmp As String = Microsoft.VisualBasic.Left(sender.Items(ti), sender.Items(ti).Length - 2)
                '取绝对值会快很多
                Dim t As Double = 0
                Try
                    t = Math.Abs(CDbl(str) - CDbl(strtmp))
                Catch
                    MsgBox("请输入正确的增益格式，如：8或8ms")
                    Exit Sub
                End Try
                ' Because of <=, a tie goes to the later item, and a distance above 100000 leaves
                ' index 0.
                If t <= MiniNumber Then
                    MiniNumber = t
                    index = ti
                End If
            Next ti
            sender.SelectedIndex = index
            SendKeys.Send("{tab}")
        End If
    End Sub

    ''' <summary>
    ''' On Enter, drops a trailing % and caps the value at 200 for tags 4 and up, or 100 for lower
    ''' tags. For example, "250%" on tag 5 becomes 200 and the text is rewritten as "200%". The
    ''' value is then pushed into the matching amplitude trackbar.
    ''' </summary>
    Private Sub AmpLable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            Dim str As Object = LCase(sender.Text)
            If Microsoft.VisualBasic.Right(str, 1) = "%" Then
                str = Microsoft.VisualBasic.Left(str, str.Length - 1)
            End If
            Dim i As Integer = 0
            If sender.tag >= 4 Then
                i = 200
            Else
                i = 100

            End If

            If str >= i Then
                str = i
                sender.Text = i & "%"
            End If
            AmpTrabarArray(sender.tag).Value = str
            SendKeys.Send("{tab}")
        End If
    End Sub

    ''' <summary>
    ''' Same nearest-item matching as the attack-time handler, except that the unit is a single
    ''' trailing "%" character on both the typed text and the items.
    ''' </summary>
    Private Sub EchoRepeat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


        If e.KeyChar = Chr(13) Then
            Dim MiniNumber As Double = 100000
            Dim index As Integer = 0
            Dim str As String = LCase(sender.Text)
            If Microsoft.VisualBasic.Left(str, 1) = " " Then
                SendKeys.Send("{tab}")
                Exit Sub
            End If
            Dim n As Integer = InStr(str, " ") '获取空格的位置检测值
            '获取空格字符前面的字符串
            If n <> 0 Then
                str = Microsoft.VisualBasic.Left(str, n - 1)
            End If
            If Microsoft.VisualBasic.Right(str, 1) = "%" Then
                str = Microsoft.VisualBasic.Left(str, str.Length - 1)
            End If

            Dim ti As Object
            For ti = 0 To sender.Items.Count - 1
                Dim strtmp As String = Microsoft.VisualBasic.Left(sender.Items(ti), sender.Items(ti).Length - 1)
                '取绝对值会快很多
                Dim t As Double = 0
                Try
                    t = Math.Abs(CDbl(str) - CDbl(strtmp))
                Catch
                    MsgBox("请输入正确的增益格式，如：12或12%")
                    Exit Sub
                End Try

                If t <= MiniNumber Then
                    MiniNumber = t
                    index = ti
                End If

            Next ti
            sender.SelectedIndex = index
            SendKeys.Send("{tab}")
        End If

    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Arms every handle whose rectangle contains the pointer, so overlapping handles start
    ''' dragging together.
    ''' </summary>
    Private Sub limPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim p As New Point(e.X, e.Y)
        For i As Integer = 0 To 1
            If LimRect(i).Contains(p) Then
                LimEnableDrag(i) = True '可以在该矩形区域内拖动
                LimOldPosition(i) = p '将当前的位置保存到旧位置坐标
            End If
        Next

    End Sub

    Private Sub limPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ud As DomainUpDown
        Dim p As New Point(e.X, e.Y) ' 新位置坐标

        For i As Integer = 0 To 1
            If LimEnableDrag(i) Then
                Dim ratio, level As Single
                Dim best, j As Integer
                '将矩形拖到当前的位置，通过调整Location属性
                LimRect(i).Location += p - LimOldPosition(i)

                If LimRect(0).Y < 9 Then
                    LimRect(0).Y = 9
                ElseIf LimRect(0).Y > 83 Then
                    LimRect(0).Y = 83
                End If
                LimRect(0).X = 130 - LimRect(0).Y '增益

                If LimRect(1).Y < 0 Then
                    LimRect(1).Y = 0
                ElseIf LimRect(1).Y > LimRect(0).Y Then
                    LimRect(1).Y = LimRect(0).Y
                End If
                LimRect(1).X = 130
                ' The next delta is measured from the clamped handle plus (5,5), not from the raw
                ' pointer, so movement past a limit does not build up.
                LimOldPosition(i) = LimRect(i).Location + New Size(5, 5)

                ' Converts handle 0's height to a level. Y = 44 gives -2, and the clamp range 9 to
                ' 83 gives about 13.9 down to -19.7, so the threshold index 14 - level runs from
                ' about 0 to 34.
                level = (44 - LimRect(0).Y) / 2.2 - 2
                If i = 0 Then
                    ud = LimiterThredholdArray(Limiteroffset)
                    ud.SelectedIndex = 14 - level
                    ud = LimiterRatioArray(Limiteroffset)
                    ' The ratio is read with a reversed index, and handle 1 is placed (18 - level)
                    ' * 2.2 / ratio above handle 0. For example, level -2 and ratio 2 give a gap
                    ' of 22, so handle 1 goes to Y = 22.
                    ratio = LimiterRatio(ud.Items.Count - 1 - ud.SelectedIndex)
                    LimRect(1).Y = LimRect(0).Y - (18 - level) * 2.2 / ratio
                Else
                    ' Inverts the same gap formula. A zero gap is treated as ratio 100, and the
                    ' nearest of the 41 table entries is then chosen, with strict < keeping the
                    ' first of any equal matches.
                    If LimRect(0).Y = LimRect(1).Y Then
                        ratio = 100
                    Else
                        ratio = (18 - level) * 2.2 / (LimRect(0).Y - LimRect(1).Y)
                    End If
                    best = 0
                    For j = 0 To 40
                        If Math.Abs(CDbl(LimiterRatio(j)) - ratio) < Math.Abs(CDbl(LimiterRatio(best)) - ratio) Then
                            best = j
                        End If
                    Next j
                    ud = LimiterRatioArray(Limiteroffset)
                    ud.SelectedIndex = 40 - best
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Releasing the mouse disarms both handles, whichever one was grabbed.
    ''' </summary>
    Private Sub limPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        For i As Integer = 0 To 1
            LimEnableDrag(i) = False '鼠标离开后不能拖动按钮
        Next
    End Sub

    ''' <summary>
    ''' Input x = n - 30 dB is measured from the threshold in knee-depth units. Below -1 it passes
    ''' 1:1, above +1 it is divided by ratio, and in between a quadratic joins the two, since a - b
    ''' + c = -1 and a + b + c = 1/ratio. For example, threshold -10, ratio 2 and knee 5 at n = 50
    ''' give (20 + 10) / 5 = 6, then 3, and finally 3 * 5 - 10 = 5 dB.
    ''' </summary>
    Public Sub Limiter_compute(ByVal threshold As Double, ByVal ratio As Double, ByVal kneeDepth As Double)

        Dim t1 As Double = 1 / kneeDepth
        Dim t2 As Double = 1 / ratio
        Dim poly2a As Double '一元二次方程系数
        Dim poly2b As Double
        Dim poly2c As Double

        poly2a = (t2 - 1) / 4
        poly2b = (t2 + 1) / 2
        poly2c = (t2 - 1) / 4
        For n As Integer = 0 To 50

            lim(n) = n - 30 - threshold '阈值单位是db不是线性；
            lim(n) = lim(n) * t1

            If (lim(n) < (-1)) Then
                lim(n) = lim(n)

            ElseIf (lim(n) > 1) Then
                lim(n) = lim(n) * t2
            Else
                lim(n) = poly2a * lim(n) * lim(n) + poly2b * lim(n) + poly2c
            End If
            lim(n) = lim(n) * kneeDepth + threshold
        Next n

    End Sub

    ''' <summary>
    ''' The sender's tag goes into byte 2. It is also stored in RxBuf(617) and WorkModeSelect so
    ''' that the local state matches what was sent.
    ''' </summary>
    Private Sub KalaOKMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cmd() As Byte = {3, 13, 0, 0}
        cmd(2) = sender.tag
        RxBuf(617) = cmd(2)
        WorkModeSelect = cmd(2)
        CommandSend(cmd)
    End Sub

    ''' <summary>
    ''' The sender's tag becomes byte 2 of the four-byte command.
    ''' </summary>
    Private Sub MusicSource_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cmd() As Byte = {3, 58, 0, 0}
        cmd(2) = sender.tag
        CommandSend(cmd)
    End Sub

    Private Sub GainTrackbarChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The gain selector runs opposite to the trackbar: a trackbar value of 360 selects index
        ' 0.
        GainArray(sender.tag + EQoffset).SelectedIndex = 360 - GainTrabarArray(sender.tag + EQoffset).value

    End Sub

    ''' <summary>
    ''' Type codes are 0 for P, 1 for LS and 2 for HS. The chosen button gets the Office2007 style
    ''' and the other two get VS2005.
    ''' </summary>
    Private Sub EQTypePChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bt As DevComponents.DotNetBar.ButtonX

        EQType(sender.tag + EQoffset) = 0

        bt = TypePArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007

        bt = TypeLSArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        bt = TypeHSArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        ' EQTypeButton is True only while EQ_Changed runs, so that call can tell it was triggered
        ' by a type button.
        EQTypeButton = True
        EQ_Changed(sender, e)
        EQTypeButton = False
    End Sub
    Private Sub EQTypeLSChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bt As DevComponents.DotNetBar.ButtonX
        bt = TypePArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        bt = TypeLSArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        bt = TypeHSArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        EQType(sender.tag + EQoffset) = 1
        EQTypeButton = True
        EQ_Changed(sender, e)
        EQTypeButton = False
    End Sub
    Private Sub EQTypeHSChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bt As DevComponents.DotNetBar.ButtonX
        bt = TypePArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        bt = TypeLSArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        bt = TypeHSArray(sender.tag + EQoffset)
        bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        EQType(sender.tag + EQoffset) = 2
        EQTypeButton = True
        EQ_Changed(sender, e)
        EQTypeButton = False
    End Sub
    Private Sub SubHpfQ_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubHpfQ.ValueChanged

        ' The Q label text follows the trackbar value through the lookup table.
        SubHpfQLable.Text = HLPF_QTab(SubHpfQ.Value)
    End Sub

    Private Sub SubLpfQ_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubLpfQ.ValueChanged
        SubLpfQLable.Text = HLPF_QTab(SubLpfQ.Value)
    End Sub

    Private Sub EchoRevEQLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Records which echo/reverb EQ channel was clicked, taken from the button's tag.
        EchoRevEQNo = sender.tag
    End Sub

    Private Sub MicA_FBE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MicA_FBE.SelectedIndexChanged
        ' Byte 2 selects microphone 0 (A) or 1 (B), and byte 3 carries the selected feedback
        ' setting index.
        Dim cmd() As Byte = {4, 6, 0, 0, 0}
        cmd(2) = 0
        cmd(3) = MicA_FBE.SelectedIndex
        CommandSend(cmd)
    End Sub

    Private Sub MicB_FBE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MicB_FBE.SelectedIndexChanged
        Dim cmd() As Byte = {4, 6, 0, 0, 0}
        cmd(2) = 1
        cmd(3) = MicB_FBE.SelectedIndex
        CommandSend(cmd)
    End Sub

    Private Sub YinXiao1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The effect button's tag goes into byte 2 of a five-byte command.
        Dim cmd() As Byte = {3, 64, 0, 0, 0}
        Dim i As Integer = sender.tag
        cmd(2) = i
        CommandSend(cmd)
    End Sub
End Class
