' Keeps the form's copy of the device's register block, SYSREGn, in step with the hardware over
' USB HID and shows it in the controls. UsbOpen reads the block into the shared RxBuf in 64-byte
' replies. ByteToStruct lays those bytes over the SYSREG layout, and InitControlData refreshes the
' controls. StructToByte and RecallData go the other way, sending RxBuf back in 58-byte chunks.
' Work mode, Mode, POSIT and Sub selections each send a short command, then copy the matching
' preset slice into the live EQ or crossover fields while SendEnable is off.
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

#Region "初始化数据结构"
    Public Delegate Sub InitData(ByVal ReadWorkMode As Boolean, ByVal ModifyKey As Boolean)

    Public Delegate Sub SetMessageFormClose()

    Structure complex
        Dim real As Double
        Dim imag As Double
    End Structure

    ''' <summary>
    ''' Field order and the MarshalAs sizes fix the byte layout that ByteToStruct and StructToByte
    ''' copy to and from RxBuf, so adding, removing, reordering or resizing any field shifts every
    ''' later field. Byte arrays pack with no padding and each UInt16 lands on an even offset,
    ''' giving 482 bytes in all; UInt16 values are copied in the machine's byte order.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Structure SYSREG
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim Gain() As UInt16  '[3] 增益
        ''' <summary>
        ''' The 27 live EQ bands are split by section below: bands 0 to 6 are filled from the Mode
        ''' presets and bands 18 to 26 from the POSIT presets.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim EQ_Q() As Byte      '[27] EQ 的Q值
        ''' <summary>
        ''' Posit_Q, Posit_Freq and Posit_Gain hold three presets of nine bands each (27 = 3 x 9),
        ''' indexed as locate * 9 + band.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim Posit_Q() As Byte   '[27] POSIT的Q值
        ''' <summary>
        ''' Mode_Q, Mode_Freq and Mode_Gain hold four presets of seven bands each (28 = 4 x 7),
        ''' indexed as mode * 7 + band.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=28)> Dim Mode_Q() As Byte    '[28] MODE的Q值
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim EQ_Freq() As UInt16  '[27] EQ相应的频率
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim EQ_Gain() As UInt16  '[27] EQ相应的带宽Gain
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim HLPF_Freq() As UInt16  '[3] SUB相应的 Hpf Lpf的频率
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim HLPF_Type() As UInt16  '[3] SUB相应的 Hlpf的LR的阶数
        Dim Delay As UInt16  '延时
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim Threhold() As UInt16  '[3] 门限值
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim ATack() As UInt16 'attack 启动时间
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim Decay() As UInt16   'decay 衰减时间
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim Mute() As UInt16  '[2] 静音 2路
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim Phase() As UInt16  '[2] 相位 0 0°  1 180°2 路
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=28)> Dim Mode_Freq() As UInt16 '[28] Musci 频率
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=28)> Dim Mode_Gain() As UInt16  '[28] 带宽
        Dim main_vol As UInt16  'main volume 主量
        Dim mode As UInt16  '[1] mode
        Dim locate As UInt16  '[1] position
        Dim treble As UInt16, bass As UInt16   'treble 高 bass 低 1 1 路
        Dim subb As UInt16  '[1]
        Dim contr As UInt16 '[1]
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim Posit_Freq() As UInt16  '[27] POSIT 频率 
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim Posit_Gain() As UInt16  '[27] POSIT 频段增益 
        ''' <summary>
        ''' Indexed directly by subb, so subb must be 0 to 2; SubMode_Change copies the chosen entry
        ''' into slot 2 of HLPF_Freq and HLPF_Type.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim Sub_HLPF_Freq() As UInt16 '[3] SUB 0:H  1:L  2:PHASE  H L 的截至频率
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim Sub_HLPF_Type() As UInt16 '[3] SUB 0:H  1:L  2:PHASE  H L 的阶数
    End Structure

#End Region

#Region "控制部分"

    ''' <summary>
    ''' Turns the parameter panels, EQ pictures and bypass/reset buttons of every output section on
    ''' or off together. Manuel_Click enables them and AutoMode_Changed disables them, while the
    ''' sing and dance handlers leave them as they are.
    ''' </summary>
    Public Sub SingDanceChange(ByVal enable As Boolean)
        '参数等调节有效性
        '输入
        Panel2.Enabled = enable
        Panel3.Enabled = enable
        Panel4.Enabled = enable
        Panel5.Enabled = enable
        Panel6.Enabled = enable
        Panel7.Enabled = enable
        Panel8.Enabled = enable
        Panel9.Enabled = enable
        Panel10.Enabled = enable
        Panel11.Enabled = enable
        GroupBox37.Enabled = enable
        MusicPic.Enabled = enable
        EQBypassMusic.Enabled = enable
        EQResetMusic.Enabled = enable
        '高
        Panel52.Enabled = enable
        Panel53.Enabled = enable
        Panel54.Enabled = enable
        Panel55.Enabled = enable
        Panel56.Enabled = enable
        Panel105.Enabled = enable
        MainPic.Enabled = enable
        EQBypassMain.Enabled = enable
        EQResetMain.Enabled = enable
        '中低
        Panel57.Enabled = enable
        Panel58.Enabled = enable
        Panel59.Enabled = enable
        Panel60.Enabled = enable
        Panel61.Enabled = enable
        Panel106.Enabled = enable
        Panel107.Enabled = enable
        CenPic.Enabled = enable
        EQBypassCen.Enabled = enable
        EQResetCen.Enabled = enable
        '低音
        Panel63.Enabled = enable
        Panel64.Enabled = enable
        Panel65.Enabled = enable
        Panel108.Enabled = enable
        Panel109.Enabled = enable
        SubPic.Enabled = enable
        EQBypassSub.Enabled = enable
        EQResetSub.Enabled = enable
        '超低音
        Panel75.Enabled = enable
        Panel76.Enabled = enable
        Panel77.Enabled = enable
        Panel78.Enabled = enable
        Panel79.Enabled = enable
        Panel80.Enabled = enable
        Panel81.Enabled = enable
        Panel82.Enabled = enable
        Panel83.Enabled = enable
        Panel84.Enabled = enable
        Panel110.Enabled = enable
        HiPic.Enabled = enable
        EQBypassSur.Enabled = enable
        EQResetSur.Enabled = enable
    End Sub


    '手动自动模式转换
    Private Sub AutoMode_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Command 03 3A carries the work mode in byte 2, taken from the sender's Tag, so each mode
        ' control needs a numeric Tag; the array holds five bytes and the rest stay zero.
        Dim bufferOut(4) As Byte
        Dim modeindex As Integer = CInt(sender.tag)
        bufferOut(0) = &H3
        bufferOut(1) = &H3A
        bufferOut(2) = modeindex
        WorkMode = modeindex
        ' Parameter controls are locked for modes chosen here, unlike Manuel_Click, which unlocks
        ' them.
        SingDanceChange(False)
        RxBuf(0) = modeindex
        ' ControlInited is cleared only around CommandSend and then forced to True whatever it was
        ' before, unlike the selection handlers below, which restore the saved value.
        ControlInited = False
        ' The same counter and flag assignments appear in every work-mode handler, so a change to
        ' this sequence must be made in all four.
        HeartBeatDisCnt = 30
        DelayReceiveCnt = 0
        DelayReceive = True
        CommandSend(bufferOut)
        ControlInited = True
        ' Controls are refreshed with SendEnable off, and sending is turned back on only after
        ' InitControlData returns.
        SendEnable = False
        InitControlData()
        SendEnable = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    '手动
    Private Sub Manuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bufferOut(4) As Byte
        bufferOut(0) = &H3
        bufferOut(1) = &H3A
        ' Mode 0 is the only mode that re-enables the parameter panels.
        Dim modeindex As Integer = 0

        bufferOut(2) = modeindex
        WorkMode = modeindex
        SingDanceChange(True)
        RxBuf(0) = modeindex
        ControlInited = False
        HeartBeatDisCnt = 30
        DelayReceiveCnt = 0
        DelayReceive = True
        CommandSend(bufferOut)

        ControlInited = True
        SendEnable = False
        InitControlData()
        SendEnable = True
    End Sub
    '唱歌
    Private Sub SingMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bufferOut(4) As Byte
        bufferOut(0) = &H3
        bufferOut(1) = &H3A
        ' Mode 1; panel enablement is left as it was, so coming here after AutoMode_Changed keeps
        ' the panels locked.
        bufferOut(2) = 1
        WorkMode = 1
        RxBuf(0) = &H1
        ControlInited = False
        HeartBeatDisCnt = 30
        DelayReceiveCnt = 0
        DelayReceive = True
        CommandSend(bufferOut)
        ControlInited = True
        SendEnable = False
        InitControlData()
        SendEnable = True
    End Sub
    '跳舞
    Private Sub DanceMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bufferOut(4) As Byte
        bufferOut(0) = &H3
        bufferOut(1) = &H3A
        ' Mode 2, sent and mirrored into WorkMode and RxBuf(0) exactly as in SingMode_Click.
        bufferOut(2) = 2
        WorkMode = 2
        RxBuf(0) = &H2
        ControlInited = False
        HeartBeatDisCnt = 30
        DelayReceiveCnt = 0
        DelayReceive = True
        CommandSend(bufferOut)
        ControlInited = True
        SendEnable = False
        InitControlData()
        SendEnable = True
    End Sub

    Private Sub EchoRevPane_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    PaneEchoA.DoubleClick, PaneRevB.DoubleClick, PaneEchoB.DoubleClick, PaneRevA.DoubleClick
        ' Records which echo or reverb pane was double-clicked by its Tag; CByte throws if a Tag
        ' is not a number from 0 to 255.
        EchoRevEQNo = CByte(sender.tag)
    End Sub

    Private Sub CenPic_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CenPic.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
        End If
    End Sub

#End Region

#Region "USB通信部分"
    Public Sub USB_Connect()
     
    End Sub

    Public Sub OnPlugged(ByVal pHandle As Integer)
        ' And evaluates both ID lookups; only a device whose vendor and product IDs both match is
        ' taken, and its handle is kept in mHandle for the hidRead calls.
        If HIDDLLInterface.hidGetVendorID(pHandle) = VendorID And HIDDLLInterface.hidGetProductID(pHandle) = ProductID Then
            Dim sMsg As String
            If English Then
                sMsg = "USB line has been inserted! Please connect!"
            Else
                sMsg = "USB线已插入！请联机！"
            End If
            MainForm.Text = SysName + sMsg
            mHandle = pHandle
            ' USB_OK is what UsbOpen checks before any transfer.
            USB_OK = True
        End If
    End Sub

    Public Sub OnUnplugged(ByVal pHandle As Integer)
        If HIDDLLInterface.hidGetVendorID(pHandle) = VendorID And HIDDLLInterface.hidGetProductID(pHandle) = ProductID Then
            ' Read notification is switched off for the handle looked up by vendor and product ID,
            ' not for pHandle.
            HIDDLLInterface.hidSetReadNotify(HIDDLLInterface.hidGetHandle(VendorID, ProductID), False)
            Dim sMsg As String
            If English Then
                sMsg = "USB line has been pulled out!"
            Else
                sMsg = "USB线已拔出！"
            End If
            MainForm.Text = SysName + sMsg
            ' Clearing USB_OK makes the next UsbOpen stop at the connect message.
            USB_OK = False
        End If
    End Sub

    Public Sub OnRead(ByVal pHandle As Integer)
       
    End Sub

    Public Sub UsbOpen()

        Dim sMsg1 As String
        If English Then
            sMsg1 = "Please connect the USB line first!"
        Else
            sMsg1 = "请先连接USB线！"
        End If
        If USB_OK = False Then
            MsgBox(sMsg1)
            Exit Sub
        End If

        ' Request header: byte 0 is 0, then FF 55 and command 03 30; byte 5 holds the packet index
        ' and byte 6 is 0.
        BufferOut(0) = 0
        BufferOut(1) = &HFF
        BufferOut(2) = &H55
        BufferOut(3) = &H3
        BufferOut(4) = &H30
        BufferOut(6) = 0
        RxCnt = 0
        ' Nine request/reply rounds each append the 64 reply bytes after the first byte to RxBuf,
        ' so RxBuf(0) to RxBuf(575) receive 576 bytes in order.
        For i As Integer = 0 To 8
            BufferOut(5) = i
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))

            ' Each read follows its own write, so the reply to packet i lands at RxBuf(i * 64).
            HIDDLLInterface.hidRead(mHandle, BufferIn(0))

            For j As Integer = 0 To 63
                RxBuf(RxCnt) = BufferIn(j + 1)
                RxCnt += 1
            Next
          
            Dim sMsg As String
            If English Then
                sMsg = "USB data is trying to download, please wait for a moment..."
            Else
                sMsg = "USB数据正在努力下载中,请稍等..."
            End If
            ' Progress is RxCnt / 5.76 because 576 bytes is 100%: after the first packet 64 / 5.76
            ' gives 11.1%, after the ninth 576 / 5.76 gives 100.0%.
            MainForm.Text = SysName + sMsg + String.Format("{0:0.0}", RxCnt / 5.76) + "%"
        Next
        ' The block is decoded and shown with SendEnable off, then EQoffset is set for the page
        ' now on screen.
        SendEnable = False

        ByteToStruct()
        InitControlData()
        EQoffset = EQoffsetTbl(PageIndex)
        SendEnable = True
    End Sub


    ''' <summary>
    ''' Sends RxBuf to the device as command 3D 31 in ten packets: byte 5 holds the packet index and
    ''' bytes 6 to 63 carry 58 data bytes, so packet i carries RxBuf(i * 58) to RxBuf(i * 58 + 57),
    ''' 580 bytes in all. RxBuf is sent as it stands, so edits to SYSREGn reach it only after
    ''' StructToByte. Each write is followed by a read whose reply is not examined here.
    ''' </summary>
    Public Sub RecallData()
        BufferOut(0) = 0
        BufferOut(1) = &HFF
        BufferOut(2) = &H55
        BufferOut(3) = &H3D
        BufferOut(4) = &H31 '召回命令
        RxCnt = 0
        For i As Integer = 0 To 9
            BufferOut(5) = i
            For j As Integer = 0 To 57
                BufferOut(6 + j) = RxBuf(RxCnt)
                RxCnt += 1
            Next
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            HIDDLLInterface.hidRead(mHandle, BufferIn(0))
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Lays the first Marshal.SizeOf(SYSREGn) bytes of RxBuf over a new SYSREG through an unmanaged
    ''' block and stores it back in SYSREGn; RxBuf must hold at least that many bytes, which
    ''' UsbOpen's 576 covers.
    ''' </summary>
    Public Sub ByteToStruct()
        Dim size As Integer = Marshal.SizeOf(SYSREGn)
        Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
        ' StructureToPtr fills the block first, but Marshal.Copy then overwrites all size bytes,
        ' so the result comes from RxBuf alone; False is passed because the newly allocated block
        ' holds nothing to release.
        Marshal.StructureToPtr(SYSREGn, ptr, False)
        Marshal.Copy(RxBuf, 0, ptr, size)
        ' PtrToStructure builds new arrays of the declared ByValArray lengths.
        SYSREGn = CType(Marshal.PtrToStructure(ptr, GetType(SYSREG)), SYSREG)

        Marshal.FreeHGlobal(ptr)
    End Sub

    ''' <summary>
    ''' Reverse of ByteToStruct: serialises SYSREGn and writes its bytes over the start of RxBuf,
    ''' leaving any bytes past the structure size as they were.
    ''' </summary>
    Public Sub StructToByte()
        Dim size As Integer = Marshal.SizeOf(SYSREGn)
        Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.StructureToPtr(SYSREGn, ptr, False)

        Marshal.Copy(ptr, RxBuf, 0, size)

        Marshal.FreeHGlobal(ptr)
    End Sub

#Region "Music部分Mode处理/支持After disEQ"
    '模式改变
    Public Sub Mode_Change()
        ' InitEQ is raised for the whole refresh and lowered only at the end, so code that checks
        ' it sees every control change made here.
        InitEQ = True
        For i As Integer = 0 To 6
            ' Copies the current mode's seven bands into live bands 0 to 6; for mode 2 the source
            ' entries are 14 to 20. A mode above 3 would index past the 28-entry tables.
            SYSREGn.EQ_Freq(i) = SYSREGn.Mode_Freq(SYSREGn.mode * 7 + i)
            SYSREGn.EQ_Gain(i) = SYSREGn.Mode_Gain(SYSREGn.mode * 7 + i)
            SYSREGn.EQ_Q(i) = SYSREGn.Mode_Q(SYSREGn.mode * 7 + i)
        Next
        Dim selA As DomainUpDown
        For i2 As Integer = 0 To 6
            selA = FreqArray(i2)
            ' EQoffset is set to the first table entry for each band; callers restore
            ' EQoffsetTbl(PageIndex) afterwards.
            EQoffset = EQoffsetTbl(0)
            Dim selV As UShort = SYSREGn.EQ_Freq(i2)
            ' The up-down lists run in reverse, so a stored value v selects item Count - 1 - v;
            ' with 31 items, value 10 selects index 20. Values past the list are skipped and the
            ' control keeps its old selection.
            If (selV <= selA.Items.Count - 1) Then
                selA.SelectedIndex = selA.Items.Count - 1 - selV
            End If
        Next
        For i3 As Integer = 0 To 6
            selA = GainArray(i3)
            EQoffset = EQoffsetTbl(0)
            Dim selV As UShort = SYSREGn.EQ_Gain(i3)
            If (selV <= selA.Items.Count - 1) Then
                selA.SelectedIndex = selA.Items.Count - 1 - selV
                ' The trackbar gets the value back in normal order: Count - 1 - (Count - 1 - v)
                ' returns v.
                GainTrabarArray(i3).value = selA.Items.Count - 1 - selA.SelectedIndex
            End If
        Next
        For i4 As Integer = 0 To 6
            selA = QArray(i4)
            EQoffset = EQoffsetTbl(0)
            ' Q values are checked against the length of EQ_QTab and reversed the same way.
            If SYSREGn.EQ_Q(i4) <= EQ_QTab.Length - 1 Then
                selA.SelectedIndex = EQ_QTab.Length - 1 - SYSREGn.EQ_Q(i4)
            End If
        Next
        InitEQ = False
    End Sub
 

    Private Sub Mode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bufferOut(4) As Byte
        Dim modeindex As Integer
        ' Unlike the work-mode handlers, this restores ControlInited to its value on entry instead
        ' of forcing it True.
        Dim savedControlInited = ControlInited
        bufferOut(0) = &H3
        bufferOut(1) = &H3A
        modeindex = Mode.SelectedIndex
        bufferOut(2) = CByte(modeindex)
        ' The new mode is stored in SYSREGn before Mode_Change, which reads it to pick the preset.
        SYSREGn.mode = CUShort(modeindex)
        ControlInited = False
        CommandSend(bufferOut)
        SendEnable = False
        Mode_Change()
        SendEnable = True
        ControlInited = savedControlInited
        ' Mode_Change leaves EQoffset on the first table entry, so it is set back for the page now
        ' shown.
        EQoffset = EQoffsetTbl(PageIndex)
    End Sub

#End Region

#Region "Over指令索引数据"
    ''' <summary>
    ''' Same refresh as Mode_Change, for the POSIT section: nine bands from preset locate fill live
    ''' bands 18 to 26, with EQoffset on table entry 2.
    ''' </summary>
    Public Sub Location1_Change()
        InitEQ = True
        For i As Integer = 0 To 8
            ' For locate 1, Posit entries 9 to 17 fill EQ bands 18 to 26; locate must be 0 to 2
            ' for the 27-entry tables.
            SYSREGn.EQ_Freq(i + 18) = SYSREGn.Posit_Freq(SYSREGn.locate * 9 + i)
            SYSREGn.EQ_Gain(i + 18) = SYSREGn.Posit_Gain(SYSREGn.locate * 9 + i)
            SYSREGn.EQ_Q(i + 18) = SYSREGn.Posit_Q(SYSREGn.locate * 9 + i)
        Next
        Dim selA As DomainUpDown
        For i2 As Integer = 18 To 18 + 8
            selA = FreqArray(i2)
            EQoffset = EQoffsetTbl(2)
            Dim selV As UShort = SYSREGn.EQ_Freq(i2)
            If (selV <= selA.Items.Count - 1) Then
                selA.SelectedIndex = selA.Items.Count - 1 - selV
            End If
        Next
        For i3 As Integer = 18 To 18 + 8
            selA = GainArray(i3)
            EQoffset = EQoffsetTbl(2)
            Dim selV As UShort = SYSREGn.EQ_Gain(i3)
            If (selV <= selA.Items.Count - 1) Then
                selA.SelectedIndex = selA.Items.Count - 1 - selV
                GainTrabarArray(i3).value = selA.Items.Count - 1 - selA.SelectedIndex
            End If
        Next
        For i4 As Integer = 18 To 18 + 8
            selA = QArray(i4)
            EQoffset = EQoffsetTbl(2)
            If SYSREGn.EQ_Q(i4) <= EQ_QTab.Length - 1 Then
                selA.SelectedIndex = EQ_QTab.Length - 1 - SYSREGn.EQ_Q(i4)

            End If
        Next
        InitEQ = False
    End Sub

    Private Sub Location1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bufferOut(4) As Byte
        Dim locationindex As Integer
        Dim savedControlInited = ControlInited
        bufferOut(0) = &H3
        ' Command 03 3B carries the POSIT index; the steps follow the same order as
        ' Mode_SelectedIndexChanged.
        bufferOut(1) = &H3B
        locationindex = Location1.SelectedIndex
        bufferOut(2) = CByte(locationindex)
        SYSREGn.locate = CUShort(locationindex)
        ControlInited = False
        CommandSend(bufferOut)
        SendEnable = False
        Location1_Change()
        SendEnable = True
        ControlInited = savedControlInited
        EQoffset = EQoffsetTbl(PageIndex)
    End Sub
#End Region

#Region "Sub指令索引数据"
    ''' <summary>
    ''' Only slot 2 of HLPF_Freq and HLPF_Type is updated, from the Sub preset chosen by subb; slots
    ''' 0 and 1 are untouched.
    ''' </summary>
    Public Sub SubMode_Change()
        For i2 As Integer = 2 To 2
            SYSREGn.HLPF_Freq(i2) = SYSREGn.Sub_HLPF_Freq(SYSREGn.subb)
            SYSREGn.HLPF_Type(i2) = SYSREGn.Sub_HLPF_Type(SYSREGn.subb)
        Next
        ' selA is late-bound, so Maximum and Value are resolved at run time; the frequency is
        ' written unchanged, not reversed like the EQ lists, and values above Maximum are skipped.
        Dim selA As Object
        For i2 As Integer = 2 To 2
            selA = HLpfFreqArray(i2)
            If (SYSREGn.HLPF_Freq(i2) <= selA.Maximum) Then
                selA.Value = SYSREGn.HLPF_Freq(i2)
            End If
        Next
        For i2 As Integer = 2 To 2
            ' The filter type maps straight to the list index; a type past the list leaves the
            ' selection unchanged.
            If (SYSREGn.HLPF_Type(i2) <= HLpfTypeArray(i2).Items.Count - 1) Then
                HLpfTypeArray(i2).SelectedIndex = SYSREGn.HLPF_Type(i2)
            End If
        Next
    End Sub

    Private Sub SubMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bufferOut(4) As Byte
        Dim subindex As Integer
        Dim savedControlInited = ControlInited
        bufferOut(0) = &H3
        ' Command 03 3C carries the Sub index; subb is set before SubMode_Change reads it.
        bufferOut(1) = &H3C
        subindex = SubMode.SelectedIndex
        bufferOut(2) = CByte(subindex)
        SYSREGn.subb = CUShort(subindex)
        ControlInited = False
        CommandSend(bufferOut)
        SendEnable = False
        SubMode_Change()
        SendEnable = True
        ControlInited = savedControlInited
        EQoffset = EQoffsetTbl(PageIndex)
    End Sub
#End Region

#Region "语种转换函数"
    ''' <summary>
    ''' English is set before anything else, so later messages in OnPlugged, OnUnplugged and UsbOpen
    ''' use the new language.
    ''' </summary>
    Public Sub Language_Change(ByVal Eng As Boolean)
        Dim path As String
        English = Eng
        Dim CurWorkPath As String = Directory.GetCurrentDirectory()
        ' The path is relative to the current working directory, not the program folder. The file is
        ' overwritten with "True" or "False".
        Directory.CreateDirectory(CurWorkPath + "\audio.presets")
        path = CurWorkPath + "\audio.presets\kq.sys"
        ' If writing the file throws, English has already changed but the captions below are not
        ' updated.
        Dim objIniFile As New StreamWriter(path)
        objIniFile.WriteLine(English)
        objIniFile.Close()

        ' Both branches set the same controls in the same order; a control added to one language
        ' must be added to the other, or it keeps the previous caption.
        If Not Eng Then
            MainForm.英文ToolStripMenuItem.Checked = False
            MainForm.中文ToolStripMenuItem.Checked = True
            MusicLb.Text = "输入音量"
            MicLb.Text = "高音输出"
            Label38.Text = "低音输出"
            MainForm.设备EToolStripMenuItem.Text = "设备"
            MainForm.连接ToolStripMenuItem.Text = "联机"
            MainForm.断开ToolStripMenuItem.Text = "断开"
            MainForm.退出ToolStripMenuItem.Text = "退出"
            MainForm.控制CToolStripMenuItem.Text = "控制"
            MainForm.系统面板ToolStripMenuItem.Text = "系统面板"
            MainForm.帮助ToolStripMenuItem.Text = "帮助"
            MainForm.关于ToolStripMenuItem.Text = "  "
            输入.Text = "输入"
            Label1.Text = "增益"
            EQFreq1.Text = "频率"
            EQQ1.Text = "Q值"
            EQResetMusic.Text = "EQ重置"
            Label15.Text = "Mode选择："
            GroupBox3.Text = "压限器"
            Label31.Text = "启动电平"
            Label30.Text = "启动时间"
            Label29.Text = "释放时间"
            GroupBox1.Text = "延时"
            高音.Text = "高音输出"
            Label519.Text = "增益"
            Label540.Text = "频率"
            Label534.Text = "Q值"
            EQResetSur.Text = "EQ重置"
            Label115.Text = "POSIT选择："
            GroupBox4.Text = "分频器"
            Label840.Text = "高通"
            Label271.Text = "高通类型"
            GroupBox5.Text = "压限器"
            Label268.Text = "启动电平"
            Label267.Text = "启动时间"
            Label259.Text = "释放时间"
            GroupBox7.Text = "静音-延时"
            MUTE_OUT1.Text = "静音"
            SuperTabItem5.Text = "低音输出"
            Label773.Text = "增益"
            Label780.Text = "频率"
            Label779.Text = "Q值"
            RESET_OUT2.Text = "EQ重置"
            Label69.Text = "Sub选择："
            GroupBox24.Text = "分频器"
            Label740.Text = "高通"
            Label736.Text = "高通类型"
            Label839.Text = "低通"
            Label261.Text = "低通类型"
            GroupBox27.Text = "压限器"
            Label786.Text = "启动电平"
            Label785.Text = "启动时间"
            Label784.Text = "释放时间"
            GroupBox26.Text = "静音-延时"
            MUTE_OUT2.Text = "静音"
            SystemForm.Text = "系统面板"
            SystemForm.ListView1.Columns(0).Text = "序号"
            SystemForm.ListView1.Columns(1).Text = "参数名称"
            SystemForm.Label4.Text = "参数名称"
            SystemForm.DelectMode.Text = "删除此参数"
            SystemForm.SaveModeToPC.Text = "存储参数到电脑"
            SystemForm.UploadToDevice.Text = "下载参数到设备"
            SystemForm.SaveMode.Text = "保存当前参数到设备"
        Else
            MainForm.英文ToolStripMenuItem.Checked = True
            MainForm.中文ToolStripMenuItem.Checked = False
            MusicLb.Text = "Input Vol"
            MicLb.Text = "Treble Vol"
            Label38.Text = "Bass Vol"
            MainForm.设备EToolStripMenuItem.Text = "Device"
            MainForm.连接ToolStripMenuItem.Text = "Connect"
            MainForm.断开ToolStripMenuItem.Text = "DisConnect"
            MainForm.退出ToolStripMenuItem.Text = "Exit"
            MainForm.控制CToolStripMenuItem.Text = "Control"
            MainForm.系统面板ToolStripMenuItem.Text = "System"
            MainForm.帮助ToolStripMenuItem.Text = "Help"
            MainForm.关于ToolStripMenuItem.Text = "About"
            输入.Text = "Input"
            Label1.Text = "Gain"
            EQFreq1.Text = "Freq"
            EQQ1.Text = "Q"
            EQResetMusic.Text = "Reset"
            Label15.Text = "Mode Select："
            GroupBox3.Text = "Limiter"
            Label31.Text = "Threshold"
            Label30.Text = "Attack"
            Label29.Text = "Release"
            GroupBox1.Text = "Delay"
            高音.Text = "Treble Output"
            Label519.Text = "Gain"
            Label540.Text = "Freq"
            Label534.Text = "Q"
            EQResetSur.Text = "Reset"
            Label115.Text = "POSIT Select："
            GroupBox4.Text = "Crossover"
            Label840.Text = "HPF"
            Label271.Text = "Type"
            GroupBox5.Text = "Limiter"
            Label268.Text = "Threshold"
            Label267.Text = "Attack"
            Label259.Text = "Release"
            GroupBox7.Text = "Mute-Delay"
            MUTE_OUT1.Text = "Mute"
            SuperTabItem5.Text = "Bass Output"
            Label773.Text = "Gain"
            Label780.Text = "Freq"
            Label779.Text = "Q"
            RESET_OUT2.Text = "Reset"
            Label69.Text = "Sub Select："
            GroupBox24.Text = "Crossover"
            Label740.Text = "HPF"
            Label736.Text = "Type"
            Label839.Text = "LPF"
            Label261.Text = "Type"
            GroupBox27.Text = "Limiter"
            Label786.Text = "Threshold"
            Label785.Text = "Attack"
            Label784.Text = "Release"
            GroupBox26.Text = "Mute-Delay"
            MUTE_OUT2.Text = "Mute"
            SystemForm.Text = "System"
            SystemForm.ListView1.Columns(0).Text = "No."
            SystemForm.ListView1.Columns(1).Text = "Name"
            SystemForm.Label4.Text = "Name"
            SystemForm.DelectMode.Text = "Delete"
            SystemForm.SaveModeToPC.Text = "Save to PC"
            SystemForm.UploadToDevice.Text = "Recall from PC"
            SystemForm.SaveMode.Text = "Save the current to the Device"
        End If

    End Sub

#End Region

End Class
