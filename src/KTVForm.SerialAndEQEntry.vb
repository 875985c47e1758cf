' Talks to an audio device over a serial port and edits its EQ bands. Connect_Click tries each
' port in turn and sends a handshake. It then asks for a data block. SerialPort1_DataReceived
' collects the reply into TmpBuf, copies the payload into RxBuf and calls Init on the UI thread.
' UartRxState decides what the receive handler does: 255 during the handshake, 1 while
' downloading, and 0 once done, when incoming bytes are no longer read. The EQ handlers toggle
' bypass, reset bands and snap typed text to the nearest list entry. second_coefgen turns filter
' settings into normalised biquad coefficients for a 192000 Hz sample rate.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Math
Imports System.IO.Ports

Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form


#Region "系统成员变量定义"
#Region "串口通信"
    ''' <summary>
    ''' Receives the payload copied out of TmpBuf. It must hold at least RX_LENGTH + 1 bytes.
    ''' </summary>
    Public RxBuf() As Byte
    ''' <summary>
    ''' Write position in TmpBuf. It wraps to 0 at the buffer end and is reset to 0 before each
    ''' command whose reply must start at TmpBuf(0).
    ''' </summary>
    Public RxCnt As Integer

#End Region
    Private EQ_QTab() As String
    Private EQBypassArray As ArrayList
    Public RX_LENGTH As Integer
    Public ReceiveDis As Boolean
    Public RxFinish As Boolean
    ''' <summary>
    ''' Receive state. 0 means incoming bytes are left unread, 255 means handshake, 1 means block
    ''' download, and 2 means watch for the &amp;H38 reply.
    ''' </summary>
    Public UartRxState As Byte
    ''' <summary>
    ''' Raw receive buffer used as a ring. Header bytes 0 to 3 are checked directly, and the payload
    ''' starts at offset 6.
    ''' </summary>
    Private TmpBuf() As Byte
    Public SendEnable As Boolean
    Public RxFinish_Cnt As Byte
    Public DisCnt As Integer
    Private connectAgain As Boolean

#End Region

#Region "二阶滤波 参数 生成子过程"
    ''' <summary>
    ''' Fills aa and bb, each needing at least three elements, with coefficients divided by aa0 so
    ''' that aa(0) is 1. Example peaking filter at 1000 Hz, Q 0.707, +6 dB: wc is about 0.0327,
    ''' theta is about 0.0231 and Gsq is about 1.4125. So bb0 is about 1.0327 and aa0 is about
    ''' 1.0164, giving bb(0) of about 1.016.
    ''' </summary>
    Sub second_coefgen(ByVal type As Integer, _
    ByVal f0 As Double, _
    ByVal Q As Double, _
    ByVal dBgain As Double, _
    ByVal aa() As Double, _
    ByVal bb() As Double)
        Dim wc As Double
        Dim Gsq As Double
        Dim bb0 As Double
        Dim bb1 As Double
        Dim bb2 As Double
        Dim aa0 As Double
        Dim aa1 As Double
        Dim aa2 As Double
        Dim theta As Double

        wc = 2 * PI * f0 / 192000
        theta = Sin(wc) / (2 * Q)
        ' Gain is in dB divided by 40, the amplitude square root used by the peaking and shelf
        ' formulas.
        Gsq = 10 ^ (dBgain / 40)

        Select Case type
            Case 0  '  All pass
                bb0 = 1 - theta
                bb1 = -2 * Cos(wc)
                bb2 = 1 + theta
                aa0 = 1 + theta
                aa1 = -2 * Cos(wc)
                aa2 = 1 - theta
            Case 1  '  High pass
                bb0 = (1 + Cos(wc)) / 2
                bb1 = -(1 + Cos(wc))
                bb2 = (1 + Cos(wc)) / 2
                aa0 = 1 + theta
                aa1 = -2 * Cos(wc)
                aa2 = 1 - theta
            Case 2  '  Low pass
                bb0 = (1 - Cos(wc)) / 2
                bb1 = 1 - Cos(wc)
                bb2 = (1 - Cos(wc)) / 2
                aa0 = 1 + theta
                aa1 = -2 * Cos(wc)
                aa2 = 1 - theta
            Case 3  '  Peaking
                bb0 = 1 + (theta * Gsq)
                bb1 = -2 * Cos(wc)
                bb2 = 1 - (theta * Gsq)
                aa0 = 1 + (theta / Gsq)
                aa1 = -2 * Cos(wc)
                aa2 = 1 - (theta / Gsq)
            Case 4  '  Low shelf
                bb0 = Gsq * (Gsq + 1 - (Gsq - 1) * Cos(wc) + 2 * Sqrt(Gsq) * theta)
                bb1 = 2 * Gsq * (Gsq - 1 - (Gsq + 1) * Cos(wc))
                bb2 = Gsq * (Gsq + 1 - (Gsq - 1) * Cos(wc) - 2 * Sqrt(Gsq) * theta)
                aa0 = Gsq + 1 + (Gsq - 1) * Cos(wc) + 2 * Sqrt(Gsq) * theta
                aa1 = -2 * (Gsq - 1 + (Gsq + 1) * Cos(wc))
                aa2 = Gsq + 1 + (Gsq - 1) * Cos(wc) - 2 * Sqrt(Gsq) * theta
            Case 5  '  High shelf
                bb0 = Gsq * (Gsq + 1 + (Gsq - 1) * Cos(wc) + 2 * Sqrt(Gsq) * theta)
                bb1 = -2 * Gsq * (Gsq - 1 + (Gsq + 1) * Cos(wc))
                bb2 = Gsq * (Gsq + 1 + (Gsq - 1) * Cos(wc) - 2 * Sqrt(Gsq) * theta)
                aa0 = Gsq + 1 - (Gsq - 1) * Cos(wc) + 2 * Sqrt(Gsq) * theta
                aa1 = 2 * (Gsq - 1 - (Gsq + 1) * Cos(wc))
                aa2 = Gsq + 1 - (Gsq - 1) * Cos(wc) - 2 * Sqrt(Gsq) * theta
        End Select

        ' A type outside 0 to 5 leaves every local at zero, so these divisions give NaN.
        aa(0) = 1
        aa(1) = aa1 / aa0
        aa(2) = aa2 / aa0
        bb(0) = bb0 / aa0
        bb(1) = bb1 / aa0
        bb(2) = bb2 / aa0
    End Sub
#End Region

    Public Sub setText(ByVal [TEXT] As String)
        MainForm.Text = [TEXT]
    End Sub

    Delegate Sub SetTextCallback(ByVal [TEXT] As String)
    Public SysName As String
    ''' <summary>
    ''' Runs on the serial port's own thread, so form text and Init are reached through Me.Invoke.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim byteCount As Integer = SerialPort1.BytesToRead '接收缓冲区内的字节数
        Dim Str As String                                    '字符串格式
        Dim TextCallback As New SetTextCallback(AddressOf setText)
        Dim b(byteCount) As [Byte]
        Dim i As Integer

        If UartRxState <> 0 Then
            SerialPort1.Read(b, 0, byteCount)
            DisCnt = 0
            For i = 0 To byteCount - 1
                TmpBuf(RxCnt) = b(i)
                RxCnt = RxCnt + 1
                If RxCnt > TmpBuf.Length - 1 Then RxCnt = 0
            Next
        End If


        ' Downloading completes once RxCnt reaches RX_LENGTH + 12 bytes, counted from TmpBuf(0).
        ' The RX_LENGTH + 1 bytes from offset 6 are then copied and UartRxState drops to 0.
        If (UartRxState = 1 And TmpBuf(3) = &HCC) Then
            If RxCnt >= RX_LENGTH + 12 Then
                RxCnt = 0
                UartRxState = 0
                For i = 0 To RX_LENGTH
                    RxBuf(i) = TmpBuf(i + 6)

                Next
                Dim myInit As New InitData(AddressOf Init)
                Me.Invoke(myInit, New Object() {True, True})

                ReceiveDis = False
                RxFinish = True
            ElseIf ReceiveDis Then
                ' Progress is the byte count divided by 13.74. For example, 687 bytes shows 50.0%.
                Str = "串口数据正在努力下载中,请稍等..." + String.Format("{0:0.0}", RxCnt / 13.74) + "%"
                Me.Invoke(TextCallback, New Object() {Str})
            End If
        ElseIf UartRxState = 2 And TmpBuf(3) = &H38 Then
            connectAgain = True
        End If

    End Sub


    ''' <summary>
    ''' Reconnects and stops the notice timer. Notice starts that timer, so a shown notice leads to
    ''' a reconnect on the next tick.
    ''' </summary>
    Public Sub MessageFormClose()

        Connect_Click()
        NoticeTimer1.Stop()
    End Sub

    Private Sub TestTimer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each tick takes 10 from cnt. Reaching exactly 0 ends the program; otherwise the
        ' remaining count is shown.
        cnt = cnt - 10
        If cnt = 0 Then
            End
        End If
        MsgBox("注意：这是测试版程序！" & cnt & "分钟后程序会自动关闭！")
    End Sub

    Private NoticeTimer1 As System.Timers.Timer
    Private cnt As Integer

    ''' <summary>
    ''' The System.Timers.Timer tick comes on a pool thread, so the close-and-reconnect is
    ''' marshalled to the UI thread.
    ''' </summary>
    Private Sub NoticeTimer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MessageFormCloseCallback As New SetMessageFormClose(AddressOf MessageFormClose)
        Me.Invoke(MessageFormCloseCallback, New Object() {})
    End Sub

    Public Sub Notice(ByVal str As String, ByVal val As Integer)
        MessageForm.MessName.Text = str
        MessageForm.ProgressBar1.Value = val
        MessageForm.Show()
        If NoticeTimer1.Enabled = False Then
            NoticeTimer1.Start()
        End If
    End Sub
    Public English As Boolean
    Public Uart_OK As Boolean
    Public Sub DisConnect_Click()
        Dim Str As String
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
            Uart_OK = False
        End If
        ' Uart_OK is always False here, so the status text below always reads offline.
        Uart_OK = False

        If English = False Then
            Str = SysName + "状态：" & If(Uart_OK, "联机", "离线")
        Else
            Str = SysName + "State:" & If(Uart_OK, "online", "off-line")
        End If
        MainForm.Text = Str
        SendEnable = False
    End Sub

    Public Sub Connect_Click()
        Dim PortNames(-1) As String
        Dim CMD(-1) As Byte
        Dim i As Integer


        RxFinish = False
        RxFinish_Cnt = 0

        Uart_OK = False

        If SerialPort1.IsOpen Then SerialPort1.Close()

        PortNames = SerialPort.GetPortNames
        ' The Static flag keeps the DataReceived handler from being attached twice across repeated
        ' connects.
        Static HandlerAdded As Object = False
        If HandlerAdded = False Then
            HandlerAdded = True
            AddHandler SerialPort1.DataReceived, AddressOf SerialPort1_DataReceived
        End If
        If PortNames.Length = 0 Then
            MainForm.Text = SysName + "没发现任何串口，请检查！"
        Else
            For i = 0 To PortNames.Length - 1
                If SerialPort1.IsOpen Then SerialPort1.Close() '如果打开 则实现关闭

                SerialPort1.PortName = PortNames(i)                  '设置端口名称

                Try
                    SerialPort1.Open()                 '如执行失败进入catch语句
                Catch ex As Exception
                    MainForm.Text = SysName + PortNames(i) + "打开失败，请检查！"
                    If i = PortNames.Length - 1 Then Exit Sub
                    Continue For
                End Try
                SendEnable = True
                RxCnt = 0
                ' State 255 makes the handler store bytes without matching either reply branch.
                ' The handshake reply can then be checked here at TmpBuf(0..3).
                UartRxState = 255
                TmpBuf(0) = 0
                ReDim CMD(3)
                CMD(0) = 3
                CMD(1) = &H30
                CMD(2) = 0
                CMD(3) = 0
                CommandSend(CMD)
                ' Waits 100 ms for the reply to arrive. The expected reply is FF 55 03 30.
                Thread.Sleep(100)
                If TmpBuf(0) = 255 And TmpBuf(1) = &H55 And TmpBuf(2) = 3 And TmpBuf(3) = &H30 Then   '判断是否建立连接

                    MainForm.Text = SysName + PortNames(i) + "连接成功，等待下载数据..."  '如是显示串口生成成功
                    Uart_OK = True
                    Exit For
                Else
                    MainForm.Text = SysName + PortNames(i) + "连接失败，请检查！"  '如果不成功则显示没连接成功
                    If i = PortNames.Length - 1 Then Exit Sub                        '如果时最后一个串口没连接成功，则退出
                End If
            Next

            ' Reached only after a handshake succeeds, because failing on the last port exits the
            ' sub.
            RxCnt = 0
            UartRxState = 1
            ReceiveDis = True
            ' Clearing TmpBuf(3) keeps the handler's &HCC check false until the new reply has
            ' arrived.
            TmpBuf(0) = 0
            TmpBuf(3) = 0
            ReDim CMD(3)
            CMD(0) = 3
            CMD(1) = &HAA
            CMD(2) = &HBB
            CMD(3) = 0
            CommandSend(CMD)

            SendEnable = False
        End If
    End Sub
    ''' <summary>
    ''' The button's Tag is the EQ index. The bypass flag is toggled, the response curve redrawn,
    ''' and 4, 9, index and flag sent, with the fifth byte left zero.
    ''' </summary>
    Private Sub BypassEQ_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CMD(4) As Byte
        Dim EQNo As Integer
        BypassEQNo = sender.tag

        If BypassEQFlag(sender.tag) = True Then
            BypassEQFlag(sender.tag) = False
        Else
            BypassEQFlag(sender.tag) = True
        End If
        DrawFreqResponse()
        EQNo = sender.tag
        CMD(0) = 4
        CMD(1) = 9
        CMD(2) = EQNo
        CMD(3) = If(BypassEQFlag(sender.tag), 1, 0)
        CommandSend(CMD)
    End Sub

    Private Sub ResetEQ_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Upper As DomainUpDown
        Dim i As Integer
        Dim Pcnt As Integer
        Dim HzPerGrid As Integer
        Dim Limit() As Integer

        ' Every page uses 9 steps, so PageIndex must be 0 to 2 but does not change the spacing.
        ReDim Limit(2)
        Limit(0) = 9
        Limit(1) = 9
        Limit(2) = 9

        For i = 0 To EQcnt - 1
            Pcnt = Limit(PageIndex)

            Upper = FreqArray.Item(i + EQoffset)
            ' On page 0 the loop stops at band 7, leaving band 7 and any later bands unchanged.
            If PageIndex = 0 And (i = 7 Or i = 8) Then Exit Sub '滤除 CenterHz1/2
            HzPerGrid = 360
            ' The frequency index steps down by 360/9 = 40 per band: band 0 gets 350, band 1 gets
            ' 310, and band 6 gets 110.
            Upper.SelectedIndex = 350 - i * HzPerGrid / Pcnt

            Thread.Sleep(10)
            Upper = GainArray.Item(i + EQoffset)
            Upper.SelectedIndex = 120
            Thread.Sleep(10)

            Upper = QArray.Item(i + EQoffset)
            Upper.SelectedIndex = EQ_QTab.Length - 1 - 10 '0.707
            Thread.Sleep(10)

            ' EQTypeButton is True only while EQ_Changed runs for this band. The sender's Tag is
            ' overwritten with the band index, so EQ_Changed sees that band.
            EQTypeButton = True
            sender.tag = i
            EQ_Changed(sender, e)
            EQTypeButton = False
        Next i
    End Sub
    Dim EQTypeButton As Boolean

    Private Sub EchoRepeat_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CMD(4) As Byte

        ' Sends the same command bytes whatever item is selected.
        CMD(0) = 4
        CMD(1) = 2
        CMD(2) = 0
        CommandSend(CMD)
    End Sub

    Private Sub EQFreq_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            Dim i As Object
            Dim pos As Integer
            Dim tstr As String
            Dim str1 As String
            Dim diff As Double = 100000
            Dim mi As Integer = 0

            ' A leading space moves focus on instead. Otherwise text after the first space is
            ' dropped, a trailing "hz" is removed and a "k" multiplies by 1000. For example,
            ' "12khz" becomes 12000.
            tstr = LCase(sender.Text)
            If Microsoft.VisualBasic.Left(tstr, 1) = " " Then
                SendKeys.Send("{tab}")
                Exit Sub
            End If

            pos = InStr(tstr, " ")
            If (pos <> 0) Then tstr = Microsoft.VisualBasic.Left(tstr, pos - 1)
            If Microsoft.VisualBasic.Right(tstr, 2) = "hz" Then
                tstr = Microsoft.VisualBasic.Left(tstr, tstr.Length - 2)
                If Microsoft.VisualBasic.Right(tstr, 1) = "k" Then
                    tstr = Microsoft.VisualBasic.Left(tstr, tstr.Length - 1)
                    If IsNumeric(tstr) Then tstr = CDbl(tstr) * 1000
                End If
            ElseIf Microsoft.VisualBasic.Right(tstr, 1) = "k" Then
                tstr = Microsoft.VisualBasic.Left(tstr, tstr.Length - 1)
                If IsNumeric(tstr) Then tstr = CDbl(tstr) * 1000
            End If
            For i = 0 To sender.Items.Count - 1
                str1 = sender.Items(i)
                ' List items are assumed to end in two unit characters. A remaining lower-case "k"
                ' scales the item by 1000 before comparing.
                str1 = Microsoft.VisualBasic.Left(str1, sender.Items(i).Length - 2)
                If Microsoft.VisualBasic.Right(str1, 1) = "k" Then
                    str1 = Microsoft.VisualBasic.Left(str1, str1.Length - 1)
                    str1 = CDbl(str1) * 1000
                End If
                Dim tdiff As Double = 0
                Try
                    tdiff = Abs(CDbl(tstr) - CDbl(str1))
                Catch ex As Exception
                    ' Text that is not numeric fails on the first comparison, shows a format hint
                    ' and leaves the selection unchanged.
                    MsgBox("请输入正确的频率格式，如：120或120hz或12khz")
                    Exit Sub
                End Try

                ' Using <= makes a tie pick the later item. If every item differs by more than
                ' 100000, mi stays 0.
                If tdiff <= diff Then
                    diff = tdiff
                    mi = i
                End If
            Next
            sender.SelectedIndex = 0
            If mi <= sender.Items.Count - 1 Then
                sender.SelectedIndex = mi
            End If
        End If
    End Sub

    Private Sub EQGain_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            Dim i As Object
            Dim pos As Integer
            Dim tstr As String
            Dim str1 As String
            Dim diff As Double = 100000
            Dim mi As Integer = 0
            ' Same nearest-item matching as the frequency box. A trailing "db" is stripped, so
            ' "-12db" matches the item closest to -12.
            tstr = LCase(sender.Text)
            If Microsoft.VisualBasic.Left(tstr, 1) = " " Then
                SendKeys.Send("{tab}")
                Exit Sub
            End If

            pos = InStr(tstr, " ")
            If (pos <> 0) Then tstr = Microsoft.VisualBasic.Left(tstr, pos - 1)
            If Microsoft.VisualBasic.Right(tstr, 2) = "db" Then
                tstr = Microsoft.VisualBasic.Left(tstr, tstr.Length - 2)
            End If
            For i = 0 To sender.Items.Count - 1
                str1 = sender.Items(i)
                str1 = Microsoft.VisualBasic.Left(str1, sender.Items(i).Length - 2)
                Dim tdiff As Double = 0
                Try
                    tdiff = Abs(CDbl(tstr) - CDbl(str1))
                Catch ex As Exception
                    MsgBox("请输入正确的增益格式，如：12或12db或-12db")
                    Exit Sub
                End Try

                If tdiff <= diff Then
                    diff = tdiff
                    mi = i
                End If
            Next
            sender.SelectedIndex = 0
            If mi <= sender.Items.Count - 1 Then
                sender.SelectedIndex = mi
            End If
        End If
    End Sub

End Class
