' Draws and edits the filter curves for the KTV form and sends each control change to the device
' as a short byte command through CommandSend. Trackbar, button and label handlers pack a channel
' index from the sender's Tag plus a value into a command array. The filter routines build first-
' and second-order coefficients into the shared a and b arrays. freqz evaluates those coefficients
' at NF points, and the result is stored in decibels in one row of H per draggable point.
' DrawFreqResponse sums the rows into the green total curve. The mouse handlers move the point
' rectangles in Rect and turn the new positions back into control values.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering

Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of response samples per curve. freqz, the H rows and the plot x-axis all use it, one
    ''' sample every 3 pixels starting at x = 40.
    ''' </summary>
    Const NF As Integer = 420 'Number of frequency points to plot

    ''' <summary>
    ''' Numerator order that freqz loops up to. It is untyped and must be set before freqz is
    ''' called.
    ''' </summary>
    Private lb
    ''' <summary>
    ''' Denominator order that freqz loops up to. It is untyped like lb.
    ''' </summary>
    Private la
    ''' <summary>
    ''' Shared coefficient arrays. Every coefficient generator overwrites them, so each response
    ''' must be computed before the next generator runs.
    ''' </summary>
    Private a() As Double
    Private b() As Double

    Private Const PI As Double = 3.141592653589793
    ''' <summary>
    ''' Passed to freqz as n, which sets the angular step PI / N per unit of FreqTable(i) * 10.
    ''' </summary>
    Private Const N As Int32 = 960000
    ''' <summary>
    ''' One row of dB values per draggable point, indexed by point number and frequency sample. Row
    ''' 23 holds the summed curve, so H needs at least 24 rows and NF + 1 columns.
    ''' </summary>
    Private H(,) As Double
    Private XY() As Point
    ''' <summary>
    ''' Needs 2 * NF points: the selected response, then the baseline back in reverse, so the
    ''' outline closes for filling.
    ''' </summary>
    Private CurXY() As Point
    ''' <summary>
    ''' Hit boxes of the draggable points. Indexes below 9 are parametric EQ points and 9 upward are
    ''' high/low-pass points.
    ''' </summary>
    Private Rect() As Rectangle
    Private EnableDrag() As Boolean
    Private QDrag() As Boolean
    Private OldPosition() As Point
    Private EQno As Byte
    Private EQcnt As Byte
    Private PointCnt As Byte
    Private EQoffset As Byte
    ''' <summary>
    ''' Last point moved on each page, indexed by PageIndex.
    ''' </summary>
    Private EQnoTbl() As Byte
    Private PageIndex As Byte
    ''' <summary>
    ''' Maps a scale index to a frequency in Hz. The high/low-pass trackbars address it with an
    ''' offset of 35.
    ''' </summary>
    Private FreqTable() As Single

    Private FreqArray As ArrayList
    Private GainArray As ArrayList
    Private QArray As ArrayList
    Private AmpTrabarArray As ArrayList
    Private AmpTextboxArray As ArrayList
    Private HLpfFreqArray As ArrayList
    Private HLpfLableArray As ArrayList
    Private HLpfTypeArray As ArrayList
    Private PhaseArray As ArrayList
    Private MuteArray As ArrayList
    Private SoloArray As ArrayList
    Private PicArray As ArrayList
    Private PicMove
    Private SectionsTab() As Integer
    Private Qbuf(,) As Double
    Private CurQ As Integer
    Private DraggingPoint As Boolean
    Private BypassEQFlag() As Boolean
    Private BypassEQNo As Byte
    Private SYSREGn As SYSREG

#Region "trackbar"
    ''' <summary>
    ''' Sends a level change and shows the percentage for the channel given by the sender's Tag.
    ''' </summary>
    Private Sub Amp_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd(4) As Byte
        Dim trb As TrackBar
        Dim i As Integer


        'HIGH LEVEL command
        i = sender.tag 'Match HighLPF tag and HighLPF command
        cmd(0) = 4
        cmd(1) = &H2
        cmd(2) = i


        'Low level command
        trb = AmpTrabarArray(i)
        cmd(3) = trb.Value

        'Recover trackbar value to text value
        If i >= 32 Then
            AmpTextboxArray(i).text = CStr(trb.Value - 50) + "%"
        ElseIf (i >= 10) And (i <= 29) Then
            AmpTextboxArray(i).text = CStr(trb.Value * 2) + "%"
        Else
            AmpTextboxArray(i).text = CStr(trb.Value) + "%"
        End If


        CommandSend(cmd)
    End Sub

    ''' <summary>
    ''' Sends the delay step for the tagged channel. Each step displays as 0.021 ms, so a value of
    ''' 100 shows "2.1ms".
    ''' </summary>
    Private Sub Delay_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELAY_INA.ValueChanged
        Dim cmd(6) As Byte
        Dim i As Integer


        'HIGH LEVEL command
        i = sender.tag 'Match HighLPF Label tag and HighLPF command
        cmd(0) = 4
        cmd(1) = &H5
        cmd(2) = i

        'Low level command
        DELAY_INAL.Text = CStr(Math.Round((DELAY_INA.Value * 0.021), 1)) & "ms"

        cmd(3) = DELAY_INA.Value

        CommandSend(cmd)
    End Sub

#End Region

#Region "first_coefgen"
    ''' <summary>
    ''' Builds one first-order section into three-term a and b arrays. The third terms are zeroed so
    ''' freqz can treat it like a biquad. At z = 1 the low-pass gives (b0 + b1) / (1 + a1) = 2w / 2w
    ''' = 1, and the high-pass gives 0. So type 0 blocks DC, and any other type passes DC at unity
    ''' gain.
    ''' </summary>
    Public Sub first_coefgen(ByVal type As Integer, ByVal fc As Double, ByVal a() As Double, ByVal b() As Double)
        Dim d As Double
        Dim Reo As Double
        Dim Leo As Double
        Dim Lei As Double
        Dim w As Double
        Dim k As Double

        w = 2.0 * PI * fc
        ' Pre-warped gain term of the bilinear transform. Both branches share it through the
        ' denominator d = k + w.
        k = w / Math.Tan(fc * PI / 192000.0)

        If (type = 0) Then ' High Pass Filter
            Leo = k
            Lei = -k
            d = k + w
            Reo = w - k
            b(0) = Leo / d
            b(1) = Lei / d
            b(2) = 0.0
            a(0) = 1.0
            a(1) = Reo / d
            a(2) = 0.0
        Else  ' Low Pass Filter
            Leo = w
            Lei = w
            d = k + w
            Reo = w - k
            b(0) = Leo / d
            b(1) = Lei / d
            b(2) = 0.0
            a(0) = 1.0
            a(1) = Reo / d
            a(2) = 0.0
        End If
    End Sub

#End Region

#Region "SetCrossOver"
    ''' <summary>
    ''' Fills row num of H with the dB response of a cascade of sections. Adding dB values
    ''' multiplies the stage magnitudes. SectionsTab(type) gives the order. For example, 4 gives two
    ''' second-order stages, and 3 gives one second-order stage (CInt(0.5) rounds to 0) plus one
    ''' first-order stage. An order of 1 gives only the first-order stage.
    ''' </summary>
    Public Sub SetCrossOver(ByVal lowpass As Integer, type As Integer, ByVal freq As Double, ByVal Q As Double, ByRef H(,) As Double, num As Integer)
        Dim i, k, sections As Integer
        Dim h1(NF) As complex

        sections = SectionsTab(type)

        'Clear Array
        For i = 0 To NF - 1
            ' The row is cleared first because every stage below adds into it.
            H(num, i) = 0.0
        Next

        ' IIR 2nd section
        If sections <> 1 Then
            For i = 0 To CInt((sections / 2) - 1)
                ' a and b are the form's shared coefficient arrays. Each stage overwrites them, so
                ' each stage must be run through freqz before the next one is generated. A Q of 0
                ' takes each section's own Q from Qbuf.
                second_coefgen((lowpass + 1), freq, If(Q = 0, Qbuf(type, i), Q), 0.0, a, b)
                ' make a response
                freqz(a, b, h1, N)
                For k = 0 To NF - 1
                    H(num, k) += 20.0 * Math.Log10(mabs(h1(k))) 'Log is unit, mag is dB interval
                Next
            Next
        End If

        ' IIR 1st section
        If (sections Mod 2) = 1 Then
            first_coefgen(lowpass, freq, a, b)

            ' make a response for first_coef
            freqz(a, b, h1, N)
            For k = 0 To NF - 1
                H(num, k) += 20.0 * Math.Log10(mabs(h1(k))) 'Log is unit, mag is dB interval
            Next
        End If
    End Sub

#End Region

#Region "High/low pass filter"
    ''' <summary>
    ''' Handles a high/low-pass trackbar or type change. It updates the label, moves the matching
    ''' graph point and rebuilds that point's curve. Then it redraws and sends the frequency and
    ''' slope type.
    ''' </summary>
    Private Sub HLpf_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd(8) As Byte
        Dim freq As Integer
        Dim cornerFreq As Single
        Dim Q As Single
        Dim k As Integer
        Dim m As TrackBar
        Dim idx As Integer
        Dim slopeType As Integer
        Dim freqOffset As Integer = 35
        ' Maps the control index to a point row: 0 and 2 use point 9, and 1 uses point 10.
        Dim CrossOverOffset() As Integer = {9, 10, 9}
        Dim lowpass As Integer

        '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%% HIGH LEVEL command %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
        idx = sender.tag  'Match HighLPF tag and HighLPF command
        cmd(0) = 6
        cmd(1) = &H4
        cmd(2) = CByte(idx)


        '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%% Low Level command %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
        'Get trackbar position
        m = HLpfFreqArray(idx)       'Find Out HighLPF freq by High LPF sender


        'Recover trackbar value to text value
        HLpfLableArray(idx).text = CStr(FreqTable(m.Value + freqOffset)) + "Hz"

        'Get freq value and type n offset
        freq = (m.Value + freqOffset)
        ' The trackbar value goes out as two bytes, low byte first. For example, 300 sends 44 and
        ' 1.
        cmd(3) = CByte(m.Value And &HFF)
        cmd(4) = CByte((m.Value >> 8) And &HFF)

        'Get the type 
        cmd(5) = HLpfTypeArray(idx).SelectedIndex
        slopeType = cmd(5)

        cornerFreq = FreqTable(freq)

        ' EQno also becomes the point that DrawFreqResponse fills and that a multi-point drag
        ' prefers.
        EQno = CrossOverOffset(idx)


        '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%% Processing the "PEQ band location" %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
        If DraggingPoint = False Then
            Rect(EQno).X = freq * 3 + 35 - 2 - 2   ' 2 is the width compensating
            Rect(EQno).Y = 123
        End If


        If (idx = 2) Then
            ' SUB PHONE
            SYSREGn.Sub_HLPF_Freq(SYSREGn.subb) = m.Value
            SYSREGn.Sub_HLPF_Type(SYSREGn.subb) = slopeType

        End If

        ' Producing the High/Low pass filter
        lowpass = 0
        ' Only control 1 is built as a low-pass. Controls 0 and 2 build the high-pass form.
        If (idx = 1) Then
            lowpass = 1
        End If

        ' A Q of 0 makes SetCrossOver take each stage's Q from Qbuf.
        Q = 0
        SetCrossOver(lowpass, slopeType, cornerFreq, Q, H, EQno)
        ' Slope type 0 leaves the curve flat: the response just computed is replaced with 0 dB.
        If HLpfTypeArray(idx).SelectedIndex = 0 Then
            For k = 0 To NF - 1
                H(EQno, k) = 0
            Next
        End If
        DrawFreqResponse()

        CommandSend(cmd)
    End Sub

#End Region

    ''' <summary>
    ''' Flips the tagged label between "+" and "-" and sends 1 for "+" and 0 for "-".
    ''' </summary>
    Private Sub Phase_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd(4) As Byte
        Dim i As Integer
        'Phase

        'HIGH LEVEL command
        i = sender.tag 'Match HighLPF tag and HighLPF command
        cmd(0) = 4
        cmd(1) = &HB
        cmd(2) = i

        'Low level command
        Dim ph As Label
        ph = PhaseArray(i)
        If ph.Text = "+" Then
            ph.Text = "-"
            cmd(3) = 0
        Else
            ph.Text = "+"
            cmd(3) = 1
        End If


        CommandSend(cmd)

    End Sub

    ''' <summary>
    ''' Toggles the tagged button's red background and sends 1 when it turns red and 0 when it
    ''' clears.
    ''' </summary>
    Private Sub mute_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd(4) As Byte
        Dim i As Integer
        'MUTE

        'HIGH LEVEL command
        i = sender.tag 'Match HighLPF tag and HighLPF command
        cmd(0) = 4
        cmd(1) = &H8
        cmd(2) = i

        'Low level command
        Dim mut As Button
        mut = MuteArray(i)
        If mut.BackColor = Color.Red Then
            mut.BackColor = Color.Transparent
            cmd(3) = 0
        Else
            mut.BackColor = Color.Red
            cmd(3) = 1
        End If


        CommandSend(cmd)

    End Sub

    ''' <summary>
    ''' Toggles the tagged button text between "0" and "180" and sends 1 for "180" and 0 for "0".
    ''' </summary>
    Private Sub Solo_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd(4) As Byte
        Dim i As Integer
        Dim sol As Button
        'Solo

        'HIGH LEVEL command
        i = sender.tag 'Match HighLPF tag and HighLPF command
        cmd(0) = 4
        cmd(1) = &HB
        cmd(2) = i

        'Low level command
        sol = SoloArray(i)
        If sol.Text = "180" Then
            sol.Text = "0"
            cmd(3) = 0
        Else
            sol.Text = "180"
            cmd(3) = 1
        End If

        CommandSend(cmd)
    End Sub

    ''' <summary>
    ''' Sends the selected feedback option index for MicA_FBE.
    ''' </summary>
    Private Sub FeedBack_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd(4) As Byte

        cmd(0) = &H3
        cmd(1) = 6
        cmd(2) = MicA_FBE.SelectedIndex

        CommandSend(cmd)
    End Sub

#Region "PicBox Function"

    'Down key
    Private Sub Pic_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Starts a drag. The left button marks every point under the cursor as movable. The right
        ' button marks EQ points for a Q drag and remembers the current Q index.
        Dim pt As Point
        Dim EnableDragCnt As Integer
        Dim DragNo As Integer
        pt = New Point(e.X, e.Y)
        Dim i As Integer
        Dim m As Integer
        Dim n As Integer

        If e.Button = MouseButtons.Left Then
            For i = 0 To (PointCnt - 1)
                ' Only EQ points (index below EQcnt) set PicMove. High/low-pass points can still
                ' be dragged.
                If (Rect(i).Contains(pt) = True And i < EQcnt) Then
                    EnableDrag(i) = True
                    OldPosition(i) = pt
                    PicArray.Item(PageIndex).Cursor = System.Windows.Forms.Cursors.SizeAll
                    PicMove = True
                ElseIf (Rect(i).Contains(pt) = True And i >= EQcnt) Then
                    EnableDrag(i) = True
                    OldPosition(i) = pt
                    PicArray.Item(PageIndex).Cursor = System.Windows.Forms.Cursors.SizeAll
                End If
            Next


            'Multi drag
            EnableDragCnt = 0
            DragNo = 0
            For n = 0 To (PointCnt - 1)

                If EnableDrag(n) = True Then
                    EnableDragCnt += 1
                    DragNo = n ' current drag no
                End If
            Next

            ' When rectangles overlap, only one point stays draggable: EQno if it was hit,
            ' otherwise the highest-index point that was hit.
            If EnableDragCnt >= 2 And EnableDrag(EQno) = True Then
                ' for multi drag, only enable the drag eqno unit
                For m = 0 To (PointCnt - 1)
                    EnableDrag(m) = False
                Next
                EnableDrag(EQno) = True
            ElseIf EnableDragCnt >= 2 And EnableDrag(EQno) = False Then
                For m = 0 To (PointCnt - 1)
                    EnableDrag(m) = False
                Next
                EnableDrag(DragNo) = True
            End If
        ElseIf e.Button = MouseButtons.Right Then
            For n = 0 To (PointCnt - 1)
                If (Rect(n).Contains(pt) = True And n < EQcnt) Then
                    QDrag(n) = True
                    OldPosition(n) = pt
                    PicArray.Item(PageIndex).Cursor = System.Windows.Forms.Cursors.SizeAll
                    PicMove = True
                    CurQ = QArray(EQno + EQoffset).SelectedIndex
                End If
            Next

        End If

    End Sub

    'move point
    Private Sub Pic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Moves each draggable point by the cursor change, clamps it to the plot, and writes the
        ' position back to the controls. Setting those controls then drives the redraw and the
        ' commands.
        Dim pt As Point
        Dim FreqScaleIndex As Integer
        Dim GainScaleIndex As Integer
        Dim GainDom As DomainUpDown
        Dim FreqDom As DomainUpDown
        Dim LpfTbar As TrackBar
        Dim m As Integer
        Dim idx As Integer
        pt = New Point(e.X, e.Y)
        DraggingPoint = True
        For m = 0 To (PointCnt - 1)

            If EnableDrag(m) Then
                ' OldPosition is reset to the rectangle corner plus 7 pixels rather than to the
                ' cursor. The next change is measured from that point.
                Rect(m).Location += CType(pt - CType(OldPosition(m), Size), Size)
                OldPosition(m) = Rect(m).Location + New Size(7, 7)
                EQno = m

                '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%  PEQ FREQ and GAIN %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
                If m < 9 Then


                    ' Limits EQ points to Y 5 through 365 and X 135 through 1218. These are the
                    ' ends of the gain and frequency index ranges below.
                    If (Rect(m).Y < 5) Then
                        Rect(m).Y = 5
                    ElseIf (Rect(m).Y > 365) Then
                        Rect(m).Y = 365
                    End If


                    If (Rect(m).X < 135) Then
                        Rect(m).X = 135
                    ElseIf (Rect(m).X > 1218) Then
                        Rect(m).X = 1218
                    End If

                    ' Adjust Wolfer P and Sub freq coninciding with display
                    If (PageIndex = 0) And (m = 7) Then ' range form 0-18 when drag on 200Hz
                        Rect(m).X = 213 * 3

                    ElseIf (PageIndex = 0) And (m = 8) Then ' range form 0-18 when drag on 1.6k Hz
                        Rect(m).X = 306 * 3
                    End If

                    '' Updating the trackbar value by position
                    FreqScaleIndex = ((361 - ((Rect(m).X - 40 + 7) / 3)) + 34)
                    GainScaleIndex = (Rect(m).Y - 10 + 5)

                    FreqDom = FreqArray(m + EQoffset)
                    FreqDom.SelectedIndex = FreqScaleIndex

                    GainDom = GainArray(m + EQoffset)
                    GainDom.SelectedIndex = GainScaleIndex

                Else

                    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%  HLPF FREQ and Type %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
                    '   protect
                    Rect(m).Y = 123
                    idx = 0

                    ' Picks the high/low-pass trackbar for the page and point. Any other
                    ' combination falls back to trackbar 0.
                    If ((PageIndex = 1) And (m = 9)) Then
                        idx = 0
                    ElseIf ((PageIndex = 2) And (m = 9)) Then '' for X-over freq.
                        idx = 2
                    ElseIf ((PageIndex = 2) And (m = 10)) Then
                        idx = 1
                    End If

                    If (Rect(m).X < 138) Then
                        Rect(m).X = 138
                    End If

                    If (Rect(m).X > 1221) Then
                        Rect(m).X = 1221
                    End If


                    '' Updating the trackbar value by position
                    LpfTbar = HLpfFreqArray(idx)
                    ' Inverts the placement used by HLpf_Changed. X = 138 gives (104 / 3) - 35,
                    ' which rounds to 0, and X = 1221 gives about 360.7, which rounds to 361.
                    LpfTbar.Value = ((Rect(m).X - 34) / 3) - 35
                    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%  End of HLPF %%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%

                End If

            ElseIf QDrag(m) = True Then
            End If
        Next

        ' Record the PEQ point on each page
        EQnoTbl(PageIndex) = EQno

        DraggingPoint = False
    End Sub

    'release the eq point dragging
    Private Sub Pic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Ends every active drag for the released button and restores the arrow cursor.
        Dim i, j As Integer
        If e.Button = MouseButtons.Left Then
            For i = 0 To (PointCnt - 1)
                If EnableDrag(i) Then
                    EnableDrag(i) = False
                    PicArray.Item(PageIndex).Cursor = System.Windows.Forms.Cursors.Arrow
                End If
            Next
        ElseIf e.Button = MouseButtons.Right Then
            For j = 0 To (PointCnt - 1)
                If QDrag(j) = True Then
                    QDrag(j) = False
                    PicArray.Item(PageIndex).Cursor = System.Windows.Forms.Cursors.Arrow
                End If
            Next
        End If

    End Sub

#End Region

#Region "Draw Main Graph"

    'Create big picture for xover
    Private Sub DrawFreqResponse()
        ' Renders the whole graph into a new bitmap and swaps it into the current page's picture
        ' box. The outgoing image is disposed only after the swap.
        Dim bmp As New Bitmap(MusicPic.Width, MusicPic.Height)
        Dim graph As Graphics
        graph = Graphics.FromImage(bmp)
        graph.Clear(Color.Black)
        Dim labelFont As New Font("aril", 8, FontStyle.Bold)
        Dim fillBrush As New SolidBrush(Color.FromArgb(104, 103, 104)), grayBrush As New SolidBrush(Color.LightGray)
        Dim i As Integer
        Dim pen As Pen
        Dim j As Integer
        Dim idx As Integer
        Dim y As Double
        Dim n As Integer
        '==========================================================
        '..Draw the frequency response, flip and fill
        For i = 0 To NF - 1
            ' Scale is 10 pixels per dB with 0 dB at y = 130, so +12 dB lands on the top border at
            ' y = 10.
            y = 130.0 - H(EQno, i) * 10.0 '35.0 ' y-axis 
            CurXY(i).X = (i * 3) + 40 '...x-axis increasing 
            CurXY(i).Y = y '...decreasing 
        Next i

        ' Walks back along the 0 dB line from the last sample to the first, so FillClosedCurve
        ' shades the area between the curve and 0 dB.
        n = NF - 1
        For i = NF To 2 * NF - 1
            CurXY(i).X = (n * 3) + 40 '...x-axis increasing 
            CurXY(i).Y = 130
            n = n - 1
        Next

        graph.FillClosedCurve(fillBrush, CurXY)

        '==========================================================
        '..Draw the coordinate 
        pen = New Pen(Color.LightGray, 1)
        graph.DrawRectangle(pen, New Rectangle(40, 10, 1260, 360))
        pen.Dispose()
        pen = New Pen(Color.Gray, 0.5)

        ' Draw and make up the dB scale of y-axia
        For j = 40 To 360 Step 30
            graph.DrawLine(pen, 40, j, 1300, j)
        Next

        Dim DivStr() As String = {" +12dB", "  +6dB", "    0dB", "   -6dB", " -12dB", " -18dB", " -24dB"}
        ' The label index j / 60 is a Double rounded to an Integer: 3 / 60 gives 0 and 363 / 60
        ' gives 6, covering the seven strings.
        For j = 3 To 363 Step 60

            graph.DrawString(DivStr(j / 60), labelFont, grayBrush, 0, j)
        Next

        ' Draw and make up the Frequency scale of x-axia
        Dim FreqStr() As String = {"20Hz", " 50Hz", " 100Hz", "200Hz", "500Hz", "1kHz", "2kHz", "5kHz", "10kHz", "20kHz"}
        Dim FreqLabel() As Integer = {95, 190, 259, 335, 427, 503, 573, 673, 740, 810}
        For j = 0 To 9
            graph.DrawString(FreqStr(j), labelFont, grayBrush, FreqLabel(j) * 1.5 - 8 - 3, 355)
        Next

        '' Draw vertical dot line for reference
        Dim Bounds() As Single = {19.7, 30.1, 40.1, 50.6, 60.1, 70.2, 80.3, 90.1, 101, _
                                202, 303, 405, 500, 606, 707, 809, 908, 1000, 2000, _
                                3000, 4000, 5040, 6110, 7130, 8000, 9150, 10100, 20200}

        ' Each FreqTable entry equal to a Bounds value gets a gray line at x = index * 3 + 37.
        ' Entries equal to 101, 1000 or 10100 get a light gray line on every pass.
        For Each f As Single In Bounds
            For nn = 0 To FreqTable.Length - 1

                If (FreqTable(nn) = 101 Or FreqTable(nn) = 1000 Or FreqTable(nn) = 10100) Then

                    pen.Width = 1

                    pen.Color = Color.LightGray
                    j = nn * 3 + 40 - 3
                    graph.DrawLine(pen, j, 10, j, 370)
                ElseIf (FreqTable(nn) = f) Then

                    pen.Width = 1
                    pen.Color = Color.Gray
                    j = nn * 3 + 40 - 3
                    graph.DrawLine(pen, j, 10, j, 370)
                End If
            Next
        Next
        '==========================================================
        '..Add up all band
        For i = 0 To NF
            H(23, i) = 0.0
            For j = 0 To (PointCnt - 1)
                H(23, i) = H(23, i) + H(j, i)
            Next
        Next

        For idx = 0 To NF - 1
            y = 130.0 - H(23, idx) * 10.0 '35.0 ' y-axis 
            XY(idx).X = (idx * 3) + 40 '...x-axis increasing 
            XY(idx).Y = y '...decreasing 
        Next idx

        pen.Dispose()
        pen = New Pen(Color.FromArgb(16, 255, 16), 2)
        ' A tension of 1 smooths the curve through the sample points.
        graph.DrawCurve(pen, XY, 1)
        '==========================================================
        '..Draw the dot
        Dim PointColor() As Drawing.Color = {Color.Coral, Color.Yellow, Color.Red, Color.FromArgb(0, 255, 0), Color.FromArgb(240, 250, 160), Color.FromArgb(255, 0, 255), Color.White, Color.CadetBlue, Color.Turquoise, Color.DarkMagenta _
                                          , Color.Gray, Color.FromArgb(160, 250, 180), Color.Magenta, Color.SeaGreen, Color.Snow, Color.YellowGreen, Color.Peru, Color.Yellow, Color.FromArgb(200, 210, 220) _
                                          , Color.FromArgb(220, 230, 240), Color.FromArgb(0, 255, 255), Color.FromArgb(190, 200, 211)}
        Dim str As String
        For nn = 0 To (PointCnt - 1)

            str = CStr(nn + 1)

            pen.Dispose()
            pen = New Pen(PointColor(nn), 1)
            graph.DrawRectangle(pen, Rect(nn))

            ' Each number label sits 15 pixels below its box when the box is under the 0 dB line
            ' and 15 pixels above it otherwise.
            If Rect(nn).Y > 130 Then
                j = Rect(nn).Y + 15
            Else
                j = Rect(nn).Y - 15
            End If

            If nn >= 9 Then
                i = Rect(nn).X - 5
            Else
                i = Rect(nn).X
            End If

            Dim br As New SolidBrush(Color.LightGreen)

            ' Some points get text names instead of numbers, depending on the page.
            If ((PageIndex = 1 And nn = 9) Or (PageIndex = 2 And nn = 9)) Then
                str = "HPF"
                i = Rect(nn).X - 8
            ElseIf (PageIndex = 2 And nn = 10) Then
                str = "LPF"
                i = Rect(nn).X - 8
            ElseIf (PageIndex = 0 And nn = 7) Then
                str = "Lo"
                i = Rect(nn).X - 3
            ElseIf (PageIndex = 0 And nn = 8) Then
                str = "Hi"
                i = Rect(nn).X - 3
            End If

            graph.DrawString(str, labelFont, br, i, j)
            br.Dispose()

        Next

        ' Overlays the bypass banner when the flag for BypassEQNo is set.
        If BypassEQFlag(BypassEQNo) Then
            Using bypassBrush As New SolidBrush(Color.Red), bypassFont As New Font("aril", 30, FontStyle.Bold)
                graph.DrawString("EQ BYPASS", bypassFont, bypassBrush, 556, 150)
            End Using

        End If

        pen.Dispose()
        labelFont.Dispose()
        fillBrush.Dispose()
        grayBrush.Dispose()
        graph.Dispose()
        '..Start the display of spectrogram
        Dim oldImage As Image = PicArray.Item(PageIndex).Image
        PicArray.Item(PageIndex).Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

#End Region

#Region "maths function"


    ''' <summary>
    ''' Returns sqrt(real^2 + imag^2). With no declared return type, the result comes back as
    ''' Object.
    ''' </summary>
    Public Function mabs(ByVal sum As complex)
        Dim amagns As Double
        ' This function determines the magnitude of a complex number.
        amagns = System.Math.Sqrt((sum.real * sum.real) + (sum.imag * sum.imag))
        Return (amagns)
    End Function

    ''' <summary>
    ''' Computes one second-order section into the shared a and b, and overwrites row num with its
    ''' dB response. Unlike SetCrossOver, it does not add to the row. The type is shifted by 3
    ''' before it goes to second_coefgen.
    ''' </summary>
    Public Sub SetPEQ(ByVal type As Integer, ByVal freq As Double, ByVal Q As Double, ByVal gain As Double, ByRef H(,) As Double, num As Integer)
        Dim i As Integer
        Dim h1(NF) As complex

        second_coefgen((type + 3), freq, Q, gain, a, b)
        ' make a response
        freqz(a, b, h1, N)
        For i = 0 To NF - 1
            H(num, i) = 20.0 * Math.Log10(mabs(h1(i))) 'Log is unit, mag is dB interval
        Next i


    End Sub
    ''' <summary>
    ''' Evaluates H(w) = sum b(k) e^(-jwk) / (1 + sum a(k) e^(-jwk)) at each of the NF FreqTable
    ''' frequencies and writes it to h, which needs at least NF entries. The constant term of the
    ''' denominator is fixed at 1, so a(0) is never read.
    ''' </summary>
    Public Sub freqz(ByRef a() As Double, ByRef b() As Double, ByRef h() As complex, ByVal n As Integer)
        ' This simulation generator function calculates the frequency response. 
        ' between 20 Hz and 20 kHz. It assumes a sampling speed of 48 kHz, one channel, 
        ' and WORD samples. Only the the magnitude response is correct.   

        Dim i As Integer
        Dim k As Integer
        Dim w As Double
        Dim num As complex
        Dim den As complex
        Dim term As complex
        Dim w2 As Double
        Dim rden As Double
        Dim freq As Integer
        Dim w1 As Double

        'compute intry response 
        w1 = PI / n
        k = 0
        For i = 0 To NF - 1

            'frequency scale margish calculation I measured a signal with 960,000 points 
            'the speed is 48kHz so 96 point/ms,one point is 10.41666667us, acturally 
            'also different. but not sensitive to accuracy, isn't music cross over for? but 
            'not be sensed.

            freq = FreqTable(i) * 10
            ' The angle for entry i is PI * FreqTable(i) * 10 / n. With n = 960000, 1000 Hz gives
            ' about 0.0327 rad.
            w = w1 * freq
            num.real = b(0)
            num.imag = 0
            For k = 1 To lb
                w2 = w * k
                term.real = Math.Cos(w2)
                term.imag = -Math.Sin(w2)
                num.real = num.real + (b(k) * term.real)
                num.imag = num.imag + (b(k) * term.imag)
            Next

            den.real = 1
            den.imag = 0
            For k = 1 To la
                w2 = w * k
                term.real = Math.Cos(w2)
                term.imag = -Math.Sin(w2)
                den.real = den.real + (a(k) * term.real)
                den.imag = den.imag + (a(k) * term.imag)
            Next

            ' Divides num by den by multiplying by the conjugate of den and dividing by |den|^2.
            rden = (den.real * den.real) + (den.imag * den.imag)
            h(i).real = ((num.real * den.real) + (num.imag * den.imag)) / rden
            h(i).imag = ((num.imag * den.real) - (num.real * den.imag)) / rden

        Next
    End Sub


#End Region
End Class
