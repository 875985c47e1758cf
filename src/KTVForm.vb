' Holds the designer controls and startup logic of a window that edits an audio device's settings
' over USB HID: EQ bands with frequency, gain and Q controls, a noise gate and a limiter. Load
' builds the frequency and Q lookup tables, sizes the buffers and arrays that all pages share, and
' groups controls into ArrayLists. It then wires the shared handlers, starts a heartbeat timer,
' applies a stored language setting, opens the device through OnPlugged and draws the current tab.
' Init and the tab handler both switch SendEnable off while they push values into controls, then
' set it again. State shared across these methods includes PageIndex, EQoffset and EQnoTbl.
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The second microphone's bands are declared in groups: a panel, HS, LS and P buttons, three
    ''' labels, frequency, gain and Q up-downs and a track bar. The groups are not in band order (2,
    ''' 8, 6, 1, 3, 7, 9, 4), so find a band by its number suffix.
    ''' </summary>
    Friend WithEvents Label321 As System.Windows.Forms.Label
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents Label323 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel45 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents Label325 As System.Windows.Forms.Label
    Friend WithEvents Label326 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ8 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ8 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ8 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar8 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel46 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label327 As System.Windows.Forms.Label
    Friend WithEvents Label328 As System.Windows.Forms.Label
    Friend WithEvents Label329 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar6 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel47 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label330 As System.Windows.Forms.Label
    Friend WithEvents Label331 As System.Windows.Forms.Label
    Friend WithEvents Label332 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel48 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label333 As System.Windows.Forms.Label
    Friend WithEvents Label334 As System.Windows.Forms.Label
    Friend WithEvents Label335 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel49 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label336 As System.Windows.Forms.Label
    Friend WithEvents Label337 As System.Windows.Forms.Label
    Friend WithEvents Label338 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar7 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel50 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label339 As System.Windows.Forms.Label
    Friend WithEvents Label340 As System.Windows.Forms.Label
    Friend WithEvents Label341 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ9 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ9 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ9 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar9 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel51 As System.Windows.Forms.Panel
    Friend WithEvents Mic2HS4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2LS4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mic2P4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label342 As System.Windows.Forms.Label
    Friend WithEvents Label343 As System.Windows.Forms.Label
    Friend WithEvents Label344 As System.Windows.Forms.Label
    Friend WithEvents Mic2FreqEQ4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2GainEQ4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2QEQ4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Mic2TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Label281 As System.Windows.Forms.Label
    Friend WithEvents Label282 As System.Windows.Forms.Label
    Friend WithEvents Label284 As System.Windows.Forms.Label
    Friend WithEvents Label283 As System.Windows.Forms.Label
    Friend WithEvents SuperTabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents MicAPic As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each noise-gate track bar below has a label field named after it with the suffix "Lable",
    ''' spelled exactly that way in the field names.
    ''' </summary>
    Friend WithEvents NoiseADecTimeLable As System.Windows.Forms.Label
    Friend WithEvents NoiseAAttTimeLable As System.Windows.Forms.Label
    Friend WithEvents NoiseAThresholdLable As System.Windows.Forms.Label
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents Label263 As System.Windows.Forms.Label
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents NoiseADecTime As System.Windows.Forms.TrackBar
    Friend WithEvents NoiseAAttTime As System.Windows.Forms.TrackBar
    Friend WithEvents NoiseAThreshold As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents MicARatioLable As System.Windows.Forms.Label
    Friend WithEvents MicADecTimeLable As System.Windows.Forms.Label
    Friend WithEvents MicAAttTimeLable As System.Windows.Forms.Label

    ''' <summary>
    ''' Init overwrites this with the first byte of RxBuf when it is asked to read the work mode.
    ''' </summary>
    Public WorkMode As Byte
    Public USB_OK As Boolean
    Private mHandle As Integer
    ''' <summary>
    ''' Load passes these IDs to hidGetHandle to look up the device.
    ''' </summary>
    Private VendorID As Integer = &H483
    Private ProductID As Integer = &H5750
    Private BufferOut(64) As Byte  'HID报告：报告ID加64字节
    ''' <summary>
    ''' Same size as BufferOut: indices 0 to 64, so 65 bytes.
    ''' </summary>
    Private BufferIn(64) As Byte
    Public SendDelay As Boolean
    Public AutoKeyOK As Boolean
    Private MusicEqData As Boolean
    Private EQBypass() As Boolean
    Private TypeArray As ArrayList
    Private DelayArray As ArrayList
    Private DelayLableArray As ArrayList
    Private LimiterThredholdLableArray As ArrayList
    Private LimiterAttTimeLableArray As ArrayList
    Private LimiterDecTimeLableArray As ArrayList
    Private NoiseGateThredholdArray As ArrayList
    Private NoiseGateAttTimeArray As ArrayList
    Private NoiseGateDecTimeArray As ArrayList
    Private NoiseGateThredholdLableArray As ArrayList
    Private NoiseGateAttTimeLableArray As ArrayList
    Private NoiseGateDecTimeLableArray As ArrayList
    Private LimiterAttackTime() As String
    Private LimiterDecayTime() As String

    Private Sub KTVForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, k As Integer

        ' RxBuf spans indices 0 to 1379. TmpBuf's upper bound is RX_LENGTH + 12 = 1374, which
        ' gives 1375 bytes.
        ReDim RxBuf(1379)
        RX_LENGTH = 1362
        ReDim TmpBuf(RX_LENGTH + 12)

        ' 36 steps per octave from 1kHz at index 234.
        ReDim FreqTable(NF - 1)
        ' Index 234 gives 1000 and index 270 gives 2000. Index 235 gives 1000 × 2^(1/36) ≈
        ' 1019.44, which ThreeDigits rounds to 1020.
        For k = 0 To NF - 1
            FreqTable(k) = CSng(ThreeDigits(1000 * 2 ^ ((k - 234) / 36)))
        Next
        ' Q values 6 steps per octave, with 0.707 at index 10.
        ReDim EQ_QTab(40)
        ' Index 16 gives 1.414. Index 0 gives 0.707 × 2^(-10/6) ≈ 0.2227, stored as "0.223". Index
        ' 40 gives 22.624, stored as "22.6". These entries are kept as strings.
        For k = 0 To 40
            EQ_QTab(k) = CStr(ThreeDigits(0.707 * 2 ^ ((k - 10) / 6)))
        Next
        ' Crossover slope types: off, then Butterworth of order 1 to 4, with the Q of each
        ' second-order section.
        SectionsTab = New Integer() {0, 1, 2, 3, 4}
        ' Each row index equals its SectionsTab value. The second column is 0 wherever that order
        ' has at most one second-order section.
        Qbuf = New Double(,) {{0, 0}, {0, 0}, {0.7071, 0}, {1.0, 0}, {0.5412, 1.3066}}

        ' This table gives the first FreqArray index for each page, with 9 bands per page. Page 2,
        ' for example, covers bands 18 to 26, which is why EQType has 27 entries.
        EQoffsetTbl = New Object() {0, 9, 18}
        ReDim EQnoTbl(2)
        ReDim EQType(26)
        ReDim BypassEQFlag(2)
        ReDim H(23, NF)
        ReDim XY(NF - 1)
        ReDim CurXY(2 * NF - 1)
        ' There are 22 drag handles, each a 14 by 14 rectangle. EnableDrag, QDrag and OldPosition
        ' are sized to match.
        ReDim Rect(21)
        ReDim EnableDrag(21)
        ReDim QDrag(21)
        ReDim OldPosition(21)
        For i = 0 To 21
            Rect(i) = New Rectangle(0, 0, 14, 14)
        Next
        ReDim a(2)
        ReDim b(2)
        la = 2
        lb = 2
        ByteToStruct()
        HeartBeatDisCnt = 2

        ' These lists must exist before the Init routines fill them and before the tab handler at
        ' the end of Load indexes FreqArray and HLpfFreqArray.
        FreqArray = New ArrayList
        GainArray = New ArrayList
        QArray = New ArrayList
        GainTrabarArray = New ArrayList
        LimiterThredholdArray = New ArrayList
        LimiterAttTimeArray = New ArrayList
        LimiterDecTimeArray = New ArrayList
        LimiterThredholdLableArray = New ArrayList
        LimiterAttTimeLableArray = New ArrayList
        LimiterDecTimeLableArray = New ArrayList
        HLpfFreqArray = New ArrayList
        HLpfLableArray = New ArrayList
        HLpfTypeArray = New ArrayList
        MuteArray = New ArrayList
        SoloArray = New ArrayList
        InitFreqArray()
        InitGainArray()
        InitEQ_QArray()
        InitLimiterArray()
        InitHLpfArray()
        InitMuteArray()

        ' The first selections are set before their handlers are attached, so they do not fire
        ' those handlers.
        Mode.SelectedIndex = 0
        Location1.SelectedIndex = 0
        SubMode.SelectedIndex = 0
        AddHandler Mode.SelectedIndexChanged, AddressOf Mode_SelectedIndexChanged
        AddHandler Location1.SelectedIndexChanged, AddressOf Location1_SelectedIndexChanged
        AddHandler SubMode.SelectedIndexChanged, AddressOf SubMode_SelectedIndexChanged

        ' All three bypass buttons share one click handler, and so do the three reset buttons.
        ' Each handler has to tell its buttons apart by the sender.
        EQBypassArray = New ArrayList From {EQBypassMusic, EQBypassSur, BYPASS_OUT2}
        For Each bt As Button In EQBypassArray
            AddHandler bt.Click, AddressOf BypassEQ_Click
        Next
        AddHandler EQResetMusic.Click, AddressOf ResetEQ_Click
        AddHandler EQResetSur.Click, AddressOf ResetEQ_Click
        AddHandler RESET_OUT2.Click, AddressOf ResetEQ_Click
        ' The three curve picture boxes share one set of mouse handlers for dragging points.
        PicArray = New ArrayList From {MusicPic, HiPic, LoPic}
        For Each pic As PictureBox In PicArray
            AddHandler pic.MouseDown, AddressOf Pic_MouseDown
            AddHandler pic.MouseMove, AddressOf Pic_MouseMove
            AddHandler pic.MouseUp, AddressOf Pic_MouseUp
        Next
        AddHandler tabcontol.SelectedIndexChanged, AddressOf TabControl1_SelectedIndexChanged

        ' A System.Timers.Timer raises Elapsed on a thread-pool thread, not the UI thread, so any
        ' control access in the tick handlers has to be marshalled. NoticeTimer1 is only created
        ' here, not started.
        UartHeartBeatTimer = New Timers.Timer(500)
        AddHandler UartHeartBeatTimer.Elapsed, AddressOf UartHeartBeatTimer_Tick
        UartHeartBeatTimer.Start()
        NoticeTimer1 = New Timers.Timer(3000)
        AddHandler NoticeTimer1.Elapsed, AddressOf NoticeTimer1_Tick

        SysName = MainForm.Text
        ' The file's trimmed text goes through CBool. "True", "False" or a number works; any other
        ' text throws and stops Load.
        Dim path As String = Directory.GetCurrentDirectory() + "\audio.presets\kq.sys"
        If File.Exists(path) Then Language_Change(CBool(File.ReadAllText(path).Trim()))
        ' OnPlugged receives whatever handle hidGetHandle returns for the vendor and product IDs.
        OnPlugged(HIDDLLInterface.hidGetHandle(VendorID, ProductID))

        ' The tab handler is called directly because selecting the first tab at startup raises no
        ' change event. This call builds and draws the first page.
        TabControl1_SelectedIndexChanged(tabcontol, e)
    End Sub

    ''' <summary>Rounds a positive value to three significant digits.</summary>
    Private Function ThreeDigits(ByVal value As Double) As Double
        ' For 1019.44, Floor(Log10) is 3, so the unit is 10 and the result is 1020. A value of 0
        ' makes Log10 return -Infinity, and the result is NaN.
        Dim unit As Double = 10 ^ (Math.Floor(Math.Log10(value)) - 2)
        Return Math.Round(value / unit) * unit
    End Function

    Private Sub KTVForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping the heartbeat keeps its Elapsed handler from running against a closed form.
        UartHeartBeatTimer.Stop()
    End Sub

    ''' <summary>
    ''' Loads the block that the serial link downloaded into RxBuf into the controls, as the end of
    ''' UsbOpen does for the USB link.
    ''' </summary>
    Public Sub Init(ByVal ReadWorkMode As Boolean, ByVal ModifyKey As Boolean)
        ' SendEnable stays False while ByteToStruct and InitControlData run, so the control
        ' changes they cause are not sent back to the device. Afterwards it is set True without
        ' regard to its earlier value.
        If ReadWorkMode Then WorkMode = RxBuf(0)
        SendEnable = False
        ByteToStruct()
        InitControlData()
        ' This restores the band offset for the page that is showing.
        EQoffset = EQoffsetTbl(PageIndex)
        SendEnable = True
    End Sub

    ''' <summary>
    ''' Makes the selected tab the current page and redraws its curve. The page's rows of H and
    ''' their points are rebuilt from its controls, since all pages share them; nothing is sent.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each page has 9 EQ points; page 1 adds its high-pass, and page 2 adds a high-pass and a
        ' low-pass. For page 2 this gives offset 18, bands 18 to 26 and a PointCnt of 11.
        Dim PointCntTbl() As Byte = {9, 10, 11}
        Dim savedSendEnable As Boolean = SendEnable
        Dim savedEQno As Byte
        Dim i As Integer
        PageIndex = tabcontol.SelectedIndex
        EQoffset = EQoffsetTbl(PageIndex)
        EQcnt = 9
        PointCnt = PointCntTbl(PageIndex)
        BypassEQNo = PageIndex
        ' The page's selected point is saved first, so whatever the per-band calls below do to
        ' EQno, the page keeps its own selection.
        savedEQno = EQnoTbl(PageIndex)

        SendEnable = False
        ' InitEQ stays True only while the page's points are rebuilt from its controls, and it is
        ' cleared straight afterwards.
        InitEQ = True
        For i = 0 To EQcnt - 1
            ' Each band's frequency control is passed as the sender, so EQ_Changed handles it as
            ' if that control had changed.
            EQ_Changed(FreqArray(i + EQoffset), e)
        Next
        ' Point 9 is the page's high-pass, point 10 the bass low-pass.
        If PageIndex = 1 Then
            HLpf_Changed(HLpfFreqArray(0), e)
        ElseIf PageIndex = 2 Then
            ' Page 2 uses HLpfFreqArray entries 2 and 1, page 1 uses entry 0, and page 0 uses
            ' none.
            HLpf_Changed(HLpfFreqArray(2), e)
            HLpf_Changed(HLpfFreqArray(1), e)
        End If
        InitEQ = False
        ' SendEnable goes back to the value it had before, rather than being forced on, so a
        ' switch made while sending is off leaves it off.
        SendEnable = savedSendEnable

        EQno = savedEQno
        EQnoTbl(PageIndex) = EQno
        ' The curve is drawn once, after every point is rebuilt and EQno is restored.
        DrawFreqResponse()
    End Sub
End Class
