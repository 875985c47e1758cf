' Keeps the device's DSP settings, the form's controls and the serial link in step.
' InitControlData copies the values in SYSREGn into the mode, EQ, filter, limiter, mute and phase
' controls, sending mute and phase frames as it goes. SendEQ_HLpf_Limiter reads those controls
' back and sends one 9-byte frame per EQ band, filter and limiter channel through CommandSend. The
' EQ up/down boxes snap typed text to the nearest list item and restore their selection on
' leaving. A timer drives UartHeartBeatTimerFun on the form's thread, which sends a probe frame,
' waits, checks TmpBuf for the reply and closes the port after HeartBeatDisCnt misses in a row.
Imports System.IO
Imports DevComponents.DotNetBar
Imports System.Threading
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chosen by EQ band group in InitControlData: entry 0 for bands 0–8, entry 1 for bands 9–17
    ''' and entry 2 for bands 18–26.
    ''' </summary>
    Dim EQoffsetTbl()
    'EQ
    Dim GainTrabarArray As ArrayList
    'Limiter Compressor Gate
    Dim LimiterThredholdArray As ArrayList
    ''' <summary>
    ''' The three limiter lists are read with the index of LimiterThredholdArray, so each needs at
    ''' least as many entries as it.
    ''' </summary>
    Dim LimiterAttTimeArray As ArrayList
    Dim LimiterDecTimeArray As ArrayList
    Dim LimiterRatioArray As ArrayList
    'HLpf
    'Mute Solo Volume
    Dim ControlInited As Boolean
    ''' <summary>
    ''' Folder that ListViewShow scans for .kok files.
    ''' </summary>
    Dim DefaultPath As String
    ''' <summary>
    ''' When set, the next heartbeat call runs SaveControlPara and clears this flag.
    ''' </summary>
    Dim EQChanged As Boolean
    ''' <summary>
    ''' True only while InitControlData loads the EQ up/down boxes.
    ''' </summary>
    Dim InitEQ As Boolean
    Public Delegate Sub DisConnectProcess(ByVal TEXT As String)
    ''' <summary>
    ''' Index saved when an up/down box gains focus, put back by EQ_LostFocus if the text then
    ''' starts with a space.
    ''' </summary>
    Dim selIndex As Integer
    ''' <summary>
    ''' Its Tick handler runs the heartbeat on every second tick. DisConnectProcessFun stops it.
    ''' </summary>
    Dim UartHeartBeatTimer As Timers.Timer
    ''' <summary>
    ''' Raised once per heartbeat call, capped at 200 so the Byte never passes 255, and reset to 0
    ''' when a probe is sent.
    ''' </summary>
    Public UartHeartBeatTimer_Cnt As Byte
    ''' <summary>
    ''' True only around the probe CommandSend call in UartHeartBeatTimerFun.
    ''' </summary>
    Dim UartHeartTest As Boolean
    ''' <summary>
    ''' Consecutive missed probe replies that close the port. It is set to 2 once the
    ''' delayed-receive window ends.
    ''' </summary>
    Public HeartBeatDisCnt As Byte
    Dim EQType() As Byte
    ''' <summary>
    ''' While set, DelayReceiveCnt counts heartbeat calls. After 22 calls the window ends.
    ''' </summary>
    Dim DelayReceive As Boolean
    Dim DelayReceiveCnt As Byte

    ''' <summary>
    ''' On Enter, selects the list item numerically closest to the typed text. Example: items 0.5,
    ''' 1.0, 1.5 with text "1.2" give differences 0.7, 0.2, 0.3, so index 1 is chosen.
    ''' </summary>
    Private Sub EQQ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim SubResult As Double, CompareResult As Double, ActualIndex As Integer
        Dim CurText As String, pos As Integer, Item, ItemIndex

        If e.KeyChar = Chr(13) Then 'carriage return
            CompareResult = 100000
            ActualIndex = 0

            CurText = sender.Text
            If Microsoft.VisualBasic.Left(CurText, 1) = " " Then                      'Left original blank.
                ' Moving focus with Tab runs EQ_LostFocus, which restores the saved index for text
                ' that starts with a space.
                SendKeys.Send("{tab}")
                Exit Sub
            End If
            ' Drops everything from the first space on, so "1.4 Q" is compared as "1.4".
            pos = InStr(CurText, " ")
            If pos <> 0 Then
                CurText = Microsoft.VisualBasic.Left(CurText, pos - 1)

            End If
            For ItemIndex = 0 To sender.Items.Count - 1
                Item = sender.Items(ItemIndex)
                SubResult = 0
                Try

                    ' Late-bound subtraction converts the text and the item to numbers.
                    ' Non-numeric text throws, shows the message and leaves the selection
                    ' unchanged.
                    SubResult = System.Math.Abs(CurText - Item)

                Catch ex As Exception
                    MsgBox("请输入正确的Q值格式，只能包含数字")
                    Exit Sub
                End Try
                ' Because of <=, a tie selects the later item.
                If SubResult <= CompareResult Then                     '绝对值最小
                    CompareResult = SubResult
                    ActualIndex = ItemIndex

                End If
            Next ItemIndex
            sender.SelectedIndex = 0
            If ActualIndex <= sender.Items.Count - 1 Then
                sender.SelectedIndex = ActualIndex


            End If
        End If
    End Sub

    Private Sub EQ_GetFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The index is saved only from DomainUpDown controls whose text does not start with a
        ' space. Any control still turns red while focused.
        If Not Microsoft.VisualBasic.Left(sender.text, 1) = " " And sender.GetType().Name = "DomainUpDown" Then

            selIndex = sender.selectedindex
        End If
        sender.forecolor = Color.Red
    End Sub

    Private Sub EQ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Text starting with a space puts back the index saved on focus and trims the text. The
        ' colour always goes back to black.
        If Microsoft.VisualBasic.Left(sender.text, 1) = " " And sender.GetType().Name = "DomainUpDown" Then
            sender.selectedindex = selIndex
            sender.text = Trim(sender.text)
        End If
        sender.forecolor = Color.Black
    End Sub

    Sub ListViewShow()
        Dim Cnt As Integer = 0
        Dim AllFiles() As String = Directory.GetFiles(DefaultPath)
        Dim FileName As String, file_type As String

        For Each FullFileName As String In AllFiles
            ' The file type is the text after the last dot, or the whole name when there is no
            ' dot.
            FileName = Microsoft.VisualBasic.Mid$(FullFileName, InStrRev(FullFileName, "\") + 1)
            file_type = Microsoft.VisualBasic.Mid$(FileName, InStrRev(FileName, ".") + 1)
            If file_type = "kok" Then    '寻找KOK文件
                Cnt += 1
            End If
        Next FullFileName

    End Sub
    ''' <summary>
    ''' Reuses one 9-byte buffer for all frames, so bytes a frame does not write keep the values of
    ''' the frame before it. For example, filter frames other than channels 4 and 15 resend byte 6.
    ''' </summary>
    Sub SendEQ_HLpf_Limiter()
        Dim DataSend(8) As Byte
        Dim Data As Integer
        Dim ID As Integer
        ' EQ frame: header 9, 3, band index, frequency (2 bytes), gain (2 bytes), Q, type. The
        ' last FreqArray entry is not sent.
        DataSend(0) = 9
        DataSend(1) = 3
        For i = 0 To FreqArray.Count - 2
            Dim source As Object = FreqArray(i)
            ' The boxes list values in reverse, so the device value is Count-1-SelectedIndex. With
            ' 31 items, SelectedIndex 0 sends 30. InitControlData applies the same inversion.
            Data = source.Items.Count - 1 - source.SelectedIndex
            DataSend(2) = i
            ' Little-endian split: 300 becomes &H2C then &H01.
            DataSend(3) = Data And &HFF
            DataSend(4) = (Data >> 8) And &HFF
            source = GainArray(i)
            ' Gain is sent as 360 minus the selected index, so index 0 sends 360 (&H68, &H01).
            Data = 360 - source.SelectedIndex
            DataSend(5) = Data And &HFF
            DataSend(6) = (Data >> 8) And &HFF
            source = QArray(i)
            DataSend(7) = EQ_QTab.Length - 1 - source.SelectedIndex
            ID = EQType(i)
            DataSend(8) = ID

            CommandSend(DataSend)
        Next i

        For i = 0 To HLpfFreqArray.Count - 1

            DataSend(0) = 7
            DataSend(1) = 4
            DataSend(2) = i

            Dim source As Object = HLpfFreqArray(i)

            Dim DataOffset As Integer
            ' Channels 9–14 add &H12A to the track bar value, while channels 0–8 and 15 send it
            ' raw. Value 10 on channel 10 sends 308 as &H34, &H01.
            If i <= 8 Then
                DataOffset = 0
            ElseIf i = 15 Then
                DataOffset = 0
            Else
                DataOffset = &H12A
            End If

            Data = source.Value + DataOffset
            DataSend(3) = Data And &HFF
            DataSend(4) = (Data >> 8) And &HFF

            ' Byte 5 carries the slope: channel 0 from HPF_INAT, channel 3 from CenHpfSlope, and
            ' channels 4 and 15 slope plus Q in byte 6. Because And/Or evaluate both sides, every
            ' control named here is read on each pass.
            If (i = 0 And HPF_INAT.SelectedIndex = 0) Or (i = 3 And CenHpfSlope.SelectedIndex = 0) Then
                DataSend(5) = 0
            ElseIf (i = 0 And HPF_INAT.SelectedIndex = 1) Or (i = 3 And CenHpfSlope.SelectedIndex = 1) Then
                DataSend(5) = 1
            ElseIf i = 4 Then
                DataSend(5) = SubHpfSlope.SelectedIndex
                DataSend(6) = SubHpfQ.Value
            ElseIf i = 15 Then
                DataSend(5) = SubLpfSlope.SelectedIndex
                DataSend(6) = SubLpfQ.Value
            End If

            CommandSend(DataSend)
        Next

        For i = 0 To LimiterThredholdArray.Count - 1
            ' Limiter frame: header 8, 7, channel, threshold, attack, decay, ratio. A Value
            ' outside 0–255 raises an overflow when stored in the byte.
            DataSend(0) = 8
            DataSend(1) = 7
            DataSend(2) = i
            Dim source As Object = LimiterThredholdArray(i)
            DataSend(3) = source.Value
            source = LimiterAttTimeArray(i)
            DataSend(4) = source.Value
            source = LimiterDecTimeArray(i)
            DataSend(5) = source.Value
            source = LimiterRatioArray(i)
            DataSend(6) = source.Value

            CommandSend(DataSend)
        Next
    End Sub
    Sub InitControlData()
        ' Remains False until the last line, while controls are being loaded.
        ControlInited = False
        ' Each stored value is applied only if the control can show it. Otherwise the control
        ' keeps its current setting.
        If SYSREGn.mode <= 3 Then Mode.SelectedIndex = SYSREGn.mode
        If SYSREGn.locate <= 2 Then Location1.SelectedIndex = SYSREGn.locate
        If SYSREGn.subb <= 2 Then SubMode.SelectedIndex = SYSREGn.subb
        If SYSREGn.Gain(0) <= MusicVolTrack.Maximum Then MusicVolTrack.Value = SYSREGn.Gain(0)
        If SYSREGn.Gain(1) <= MicVolTrack.Maximum Then MicVolTrack.Value = SYSREGn.Gain(1)
        If SYSREGn.Gain(2) <= LoVol.Maximum Then LoVol.Value = SYSREGn.Gain(2)


        InitEQ = True
        ' Seven preset bands per mode go into EQ bands 0–6. Mode 2 copies Mode_*(14..20).
        For i = 0 To 6
            SYSREGn.EQ_Freq(i) = SYSREGn.Mode_Freq(SYSREGn.mode * 7 + i)
            SYSREGn.EQ_Gain(i) = SYSREGn.Mode_Gain(SYSREGn.mode * 7 + i)
            SYSREGn.EQ_Q(i) = SYSREGn.Mode_Q(SYSREGn.mode * 7 + i)

        Next
        ' Nine preset bands per location go into EQ bands 18–26. Location 1 copies Posit_*(9..17).
        For i = 0 To 8
            SYSREGn.EQ_Freq(i + 2 * 9) = SYSREGn.Posit_Freq(SYSREGn.locate * 9 + i)
            SYSREGn.EQ_Gain(i + 2 * 9) = SYSREGn.Posit_Gain(SYSREGn.locate * 9 + i)
            SYSREGn.EQ_Q(i + 2 * 9) = SYSREGn.Posit_Q(SYSREGn.locate * 9 + i)

        Next

        For i = 0 To FreqArray.Count - 2
            Dim DomainUpDown As System.Windows.Forms.DomainUpDown
            DomainUpDown = (FreqArray(i))
            ' Bands 7 and 8 keep their frequency and Q boxes untouched, but their gain is still
            ' loaded below.
            If i = 7 Or i = 8 Then
                Continue For
            End If
            If i < 9 Then
                EQoffset = EQoffsetTbl(0)
            ElseIf i < 9 * 2 Then
                EQoffset = EQoffsetTbl(1)
            ElseIf i < 9 * 3 Then
                EQoffset = EQoffsetTbl(2)
            End If
            Dim j As UInt16 = SYSREGn.EQ_Freq(i)
            If j <= DomainUpDown.Items.Count - 1 Then
                ' Stored values count from the end of the list. With 31 items, a stored 5 selects
                ' index 25.
                DomainUpDown.SelectedIndex = DomainUpDown.Items.Count - 1 - j
            End If
        Next

        For i = 0 To GainArray.Count - 1
            Dim DomainUpDown As System.Windows.Forms.DomainUpDown
            DomainUpDown = (GainArray(i))
            If i < 9 Then
                EQoffset = EQoffsetTbl(0)
            ElseIf i < 9 * 2 Then
                EQoffset = EQoffsetTbl(1)
            ElseIf i < 9 * 3 Then
                EQoffset = EQoffsetTbl(2)
            End If
            Dim j As UInt16 = SYSREGn.EQ_Gain(i)
            If j <= DomainUpDown.Items.Count - 1 Then
                DomainUpDown.SelectedIndex = DomainUpDown.Items.Count - 1 - j
                ' The matching track bar gets the stored value back, here j.
                GainTrabarArray(i).value = DomainUpDown.Items.Count - 1 - DomainUpDown.SelectedIndex
            End If
        Next

        For i = 0 To QArray.Count - 1
            Dim DomainUpDown As System.Windows.Forms.DomainUpDown
            DomainUpDown = (QArray(i))
            If i = 7 Or i = 8 Then Continue For
            If i < 9 Then
                EQoffset = EQoffsetTbl(0)
            ElseIf i < 9 * 2 Then
                EQoffset = EQoffsetTbl(1)
            ElseIf i < 9 * 3 Then
                EQoffset = EQoffsetTbl(2)
            End If
            If SYSREGn.EQ_Q(i) <= EQ_QTab.Length - 1 Then
                DomainUpDown.SelectedIndex = EQ_QTab.Length - 1 - SYSREGn.EQ_Q(i)
            End If
        Next
        InitEQ = False
        ' Runs only for filter 2, which takes the sub preset chosen by SYSREGn.subb.
        For i = 2 To 2
            SYSREGn.HLPF_Freq(i) = SYSREGn.Sub_HLPF_Freq(SYSREGn.subb)
            SYSREGn.HLPF_Type(i) = SYSREGn.Sub_HLPF_Type(SYSREGn.subb)
        Next
        For i = 0 To HLpfFreqArray.Count - 1
            Dim TrackBar As TrackBar
            TrackBar = HLpfFreqArray(i)
            If SYSREGn.HLPF_Freq(i) <= TrackBar.Maximum Then TrackBar.Value = SYSREGn.HLPF_Freq(i)
        Next
        For i = 0 To HLpfTypeArray.Count - 1
            If SYSREGn.HLPF_Type(i) <= HLpfTypeArray(i).Items.Count - 1 Then
                HLpfTypeArray(i).SelectedIndex = SYSREGn.HLPF_Type(i)
            End If

        Next
        For i = 0 To LimiterThredholdArray.Count - 1
            Dim TrackBar As TrackBar
            TrackBar = LimiterThredholdArray(i)
            If SYSREGn.Threhold(i) <= TrackBar.Maximum Then TrackBar.Value = SYSREGn.Threhold(i)
        Next
        For i = 0 To LimiterAttTimeArray.Count - 1
            Dim TrackBar As TrackBar
            TrackBar = LimiterAttTimeArray(i)
            If SYSREGn.ATack(i) <= TrackBar.Maximum Then TrackBar.Value = SYSREGn.ATack(i)
        Next
        For i = 0 To LimiterDecTimeArray.Count - 1
            Dim TrackBar As TrackBar
            TrackBar = LimiterDecTimeArray(i)
            If SYSREGn.Decay(i) <= TrackBar.Maximum Then TrackBar.Value = SYSREGn.Decay(i)
        Next
        If SYSREGn.Delay <= DELAY_INA.Maximum Then DELAY_INA.Value = SYSREGn.Delay
        ' 24-byte buffer of which only the first four bytes are set. CommandSend receives the
        ' whole buffer.
        Dim sendbuf(3 * 4 * 2 - 1) As Byte
        For i = 0 To MuteArray.Count - 1
            ' Mute 1 shows red and phase 1 shows "180". Each is also sent to the device as a
            ' 4-byte command.
            MuteArray(i).BackColor = If(SYSREGn.Mute(i) = 1, Color.Red, Color.Transparent)
            sendbuf(0) = &H4
            sendbuf(1) = &H8
            sendbuf(2) = i
            sendbuf(3) = SYSREGn.Mute(i)
            CommandSend(sendbuf)
        Next
        For i = 0 To SoloArray.Count - 1
            SoloArray(i).text = If(SYSREGn.Phase(i) = 1, "180", "0")
            sendbuf(0) = &H4
            sendbuf(1) = &HB
            sendbuf(2) = i
            sendbuf(3) = SYSREGn.Phase(i)
            CommandSend(sendbuf)
        Next
        ' Calls the tab handler with no sender to refresh the current tab.
        TabControl1_SelectedIndexChanged(Nothing, Nothing)
        Dim TEXT As String
        TEXT = If(English = True, "USB data initialization complete!", "USB数据初始化完成！")

        MainForm.Text = SysName + TEXT
        ControlInited = True

    End Sub

    Sub DisConnectProcessFun(ByVal TEXT As String)
        ' Stops the heartbeat first so no probe reopens activity, then marks the link offline and
        ' closes the port.
        UartHeartBeatTimer.Stop()
        Uart_OK = 0
        If SerialPort1.IsOpen Then SerialPort1.Close()
    End Sub

    Sub UartHeartBeatTimerFun(ByVal TEXT As String)
        ' A pending reconnect request sets the recall flag and reconnects before anything else.
        If connectAgain Then
            SystemForm.RecallModeFlag = True
            connectAgain = False
            Connect_Click()
        End If
        If EQChanged Then
            SaveControlPara()
            EQChanged = False
        End If
        UartHeartBeatTimer_Cnt += 1
        If UartHeartBeatTimer_Cnt >= 200 Then UartHeartBeatTimer_Cnt = 200
        If RxFinish Then
            RxFinish_Cnt += 1
            ' Counts heartbeat calls only while RxFinish is set, capped at 200 like the counter
            ' above.
            If RxFinish_Cnt >= 200 Then RxFinish_Cnt = 200
        End If
        If DelayReceive Then
            DelayReceiveCnt += 1
            If DelayReceiveCnt > 21 Then
                DelayReceiveCnt = 0
                HeartBeatDisCnt = 2
                DelayReceive = False
            End If
        End If
        ' A probe is sent once more than three calls have passed since RxFinish was set.
        If RxFinish_Cnt > 3 And UartHeartBeatTimer_Cnt >= 1 Then
            Dim test(3) As Byte
            test(0) = &H3
            test(1) = &H30
            test(2) = 0
            test(3) = &H21
            ' Receive state is reset, and TmpBuf(0) is cleared so that an earlier reply cannot
            ' pass the check below.
            UartHeartBeatTimer_Cnt = 0
            SendEnable = True
            RxCnt = 0
            UartRxState = &HFF

            TmpBuf(0) = 0

            ControlInited = False
            UartHeartTest = True
            CommandSend(test)
            ControlInited = True
            ' Blocks the form's thread for 100 ms so the reply can arrive before TmpBuf is read.
            System.Threading.Thread.Sleep(100)
            UartHeartTest = False
            ' The reply must start &HFF, &H55, 3, 48, where 48 is &H30, the probe's second byte. A
            ' match resets the miss count.
            If TmpBuf(0) = &HFF And TmpBuf(1) = &H55 And TmpBuf(2) = 3 And TmpBuf(3) = 48 Then
                DisCnt = 0
            Else

                DisCnt += 1
            End If
            ' Reaching the limit closes the port and clears RxFinish and its count, so no new
            ' probe is sent until RxFinish is set again.
            If DisCnt >= HeartBeatDisCnt Then
                Uart_OK = 0
                If SerialPort1.IsOpen Then SerialPort1.Close()
                RxFinish = 0
                RxFinish_Cnt = 0
                DisCnt = 0
            Else
                Uart_OK = 1
            End If
            TEXT = If(Uart_OK = True, "联机", "离线")
            MainForm.Text = SysName + "状态：" + TEXT

        End If
    End Sub

    Private Sub UartHeartBeatTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Static counter halves the rate, so the heartbeat runs on every second tick.
        Static Cnt = 0
        Cnt += 1
        If Cnt >= 2 Then
            Cnt = 0
            Dim DisConnectProcessDelegate As DisConnectProcess = AddressOf UartHeartBeatTimerFun
            ' Invoke runs the heartbeat on the thread that owns the form and waits until it
            ' finishes.
            Invoke(DisConnectProcessDelegate, "")

        End If
    End Sub

End Class
