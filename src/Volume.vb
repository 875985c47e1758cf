Public Class Volume

    ''' <summary>
    ''' Holds the lock text that AutoKeySure_Click compares against; Volume_Load rebuilds it from
    ''' the received buffer, and AutoKeyModify_Click replaces it.
    ''' </summary>
    Public AutoKeyLock As String = "0000"

    ''' <summary>
    ''' Shared ValueChanged handler for the six start/max track bars. It builds one 5-byte packet:
    ''' length byte, command &amp;H36, channel, value, padding. It also keeps each start value at or
    ''' below its max.
    ''' </summary>
    Private Sub VolTrack_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SendData(4) As Byte
        SendData(0) = 4
        SendData(1) = &H36
        SendData(2) = 0
        SendData(3) = 0
        SendData(4) = 0
        ' Tags 3 to 8 map to channels 0 to 5 in byte 2. For example, tag 6 sends channel 3.
        SendData(2) = sender.tag - 3

        Select Case sender.tag
            Case 3
                ' Assigning Value raises that track bar's ValueChanged, so this method runs again
                ' for the clamped control before this call finishes.
                If MusicStVolTb.Value > MusicMaxVolTb.Value Then MusicStVolTb.Value = MusicMaxVolTb.Value
                MusicStVolLb.Text = MusicStVolTb.Value
                SendData(3) = MusicStVolTb.Value
            Case 4
                MusicMaxVolLb.Text = MusicMaxVolTb.Value
                SendData(3) = MusicMaxVolTb.Value
                Threading.Thread.Sleep(10)
                ' Lowering the max also pulls the main form's live volume down to it. Every later
                ' overwrite of byte 3 in this branch stores the same max value. For example, with
                ' max lowered to 50 and start at 60, the packet still carries 50.
                If KTVForm.MusicVolTrack.Value > MusicMaxVolTb.Value Then
                    KTVForm.MusicVolTrack.Value = MusicMaxVolTb.Value
                    KTVForm.MusicVolText.Text = KTVForm.MusicVolTrack.Value
                    SendData(3) = KTVForm.MusicVolTrack.Value
                    Threading.Thread.Sleep(10)
                End If
                If MusicStVolTb.Value > MusicMaxVolTb.Value Then
                    MusicStVolTb.Value = MusicMaxVolTb.Value
                    MusicStVolLb.Text = MusicStVolTb.Value
                    SendData(3) = MusicStVolTb.Value
                End If
            Case 5
                If MicStVolTb.Value > MicMaxVolTb.Value Then MicStVolTb.Value = MicMaxVolTb.Value
                MicStVolLb.Text = MicStVolTb.Value
                SendData(3) = MicStVolTb.Value
            Case 6
                MicMaxVolLb.Text = MicMaxVolTb.Value
                SendData(3) = MicMaxVolTb.Value
                Threading.Thread.Sleep(10)
                If KTVForm.MicVolTrack.Value > MicMaxVolTb.Value Then
                    KTVForm.MicVolTrack.Value = MicMaxVolTb.Value
                    KTVForm.MicVolText.Text = KTVForm.MicVolTrack.Value
                    SendData(3) = KTVForm.MicVolTrack.Value
                    Threading.Thread.Sleep(10)
                End If
                If MicStVolTb.Value > MicMaxVolTb.Value Then
                    MicStVolTb.Value = MicMaxVolTb.Value
                    MicStVolLb.Text = MicStVolTb.Value
                    SendData(3) = MicStVolTb.Value
                End If
            Case 7
                If EffectStVolTb.Value > EffectMaxVolTb.Value Then EffectStVolTb.Value = EffectMaxVolTb.Value
                EffectStVolLb.Text = EffectStVolTb.Value
                SendData(3) = EffectStVolTb.Value
            Case 8
                EffectMaxVolLb.Text = EffectMaxVolTb.Value
                SendData(3) = EffectMaxVolTb.Value
                Threading.Thread.Sleep(10)
                If EffectStVolTb.Value > EffectMaxVolTb.Value Then
                    EffectStVolTb.Value = EffectMaxVolTb.Value
                    EffectStVolLb.Text = EffectStVolTb.Value
                    SendData(3) = EffectStVolTb.Value
                End If
        End Select
        ' Sent once after the Select. A tag outside 3 to 8 sends channel tag-3 with value 0.
        KTVForm.CommandSend(SendData)
    End Sub

    ''' <summary>
    ''' Sends a 4-byte packet with command &amp;H33. Byte 2 is 0 when AutoKeyOn is checked and 1
    ''' otherwise, the same mapping Volume_Load reads from RxBuf(996).
    ''' </summary>
    Private Sub AutoKeyOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoKeyOn.CheckedChanged
        Dim SendData(3) As Byte
        SendData(0) = 3
        SendData(1) = &H33
        SendData(2) = 0
        SendData(3) = 0
        SendData(2) = If(AutoKeyOn.Checked = True, 0, 1)
        KTVForm.CommandSend(SendData)
    End Sub

    Private Sub AutoKeySure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoKeySure.Click
        ' A match enables the key controls and sets KTVForm.AutoKeyOK. Volume_Load reads that
        ' flag, so the unlock carries over to later loads of this form.
        If AutoKeyLock = AutoKeyText.Text Then
            MsgBox("密码正确!")
            AutoKeyOff.Enabled = True
            AutoKeyOn.Enabled = True
            AutoKeyModifyText.Enabled = True
            AutoKeyModify.Enabled = True
            KTVForm.AutoKeyOK = True
        Else
            MsgBox("密码错误，请重新输入！")
            AutoKeyText.Text = ""
            AutoKeyOff.Enabled = False
            AutoKeyOn.Enabled = False
            AutoKeyModifyText.Enabled = False
            AutoKeyModify.Enabled = False
            KTVForm.AutoKeyOK = False
        End If
    End Sub

    Private Sub AutoKeyModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoKeyModify.Click
        ' Only rejects short input. Longer text passes, but only its first four characters are
        ' packed, while AutoKeyLock keeps the whole text.
        If AutoKeyModifyText.Text.Length < 4 Then
            MsgBox("请输入4位密码！")
            Exit Sub
        End If
        Dim SendData(4) As Byte
        SendData(0) = 4
        SendData(1) = &H32
        SendData(2) = 0
        SendData(3) = 0
        SendData(4) = 0
        ' Packs two digits per byte, the second character in the high nibble and the first in the
        ' low. For example, "1234" gives byte 2 = &H21 and byte 3 = &H43. Val returns 0 for a
        ' non-digit character.
        SendData(2) = CByte(Val(AutoKeyModifyText.Text(1))) << 4 Or CByte(Val(AutoKeyModifyText.Text(0)))
        SendData(3) = CByte(Val(AutoKeyModifyText.Text(3))) << 4 Or CByte(Val(AutoKeyModifyText.Text(2)))
        AutoKeyLock = AutoKeyModifyText.Text
        KTVForm.CommandSend(SendData)
        MsgBox("密码修改成功！")
    End Sub

    Private Sub Volume_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initial values come from fixed offsets 1004 to 1009 of the main form's receive buffer.
        ' Each label mirrors its track bar.
        MusicStVolTb.Value = KTVForm.RxBuf(1004)
        MusicStVolLb.Text = MusicStVolTb.Value
        MusicMaxVolTb.Value = KTVForm.RxBuf(1005)
        MusicMaxVolLb.Text = MusicMaxVolTb.Value
        MicStVolTb.Value = KTVForm.RxBuf(1006)
        MicStVolLb.Text = MicStVolTb.Value
        MicMaxVolTb.Value = KTVForm.RxBuf(1007)
        MicMaxVolLb.Text = MicMaxVolTb.Value
        EffectStVolTb.Value = KTVForm.RxBuf(1008)
        EffectStVolLb.Text = EffectStVolTb.Value
        EffectMaxVolTb.Value = KTVForm.RxBuf(1009)
        EffectMaxVolLb.Text = EffectMaxVolTb.Value
        ' Handlers are attached only after the initial values are set. Loading therefore sends no
        ' &H36 packets.
        AddHandler MusicStVolTb.ValueChanged, AddressOf VolTrack_Scroll
        AddHandler MusicMaxVolTb.ValueChanged, AddressOf VolTrack_Scroll
        AddHandler MicStVolTb.ValueChanged, AddressOf VolTrack_Scroll
        AddHandler MicMaxVolTb.ValueChanged, AddressOf VolTrack_Scroll
        AddHandler EffectStVolTb.ValueChanged, AddressOf VolTrack_Scroll
        AddHandler EffectMaxVolTb.ValueChanged, AddressOf VolTrack_Scroll
        Dim AutoKey0, AutoKey1, AutoKey2, AutoKey3 As Byte
        AutoKey0 = KTVForm.RxBuf(992)
        AutoKey1 = KTVForm.RxBuf(993)
        AutoKey2 = KTVForm.RxBuf(994)
        AutoKey3 = KTVForm.RxBuf(995)
        ' Each byte becomes its hex text with no padding. Bytes 1, 2, 3, 4 give "1234", but a byte
        ' of 16 or more adds two characters.
        AutoKeyLock = Hex(AutoKey0) & Hex(AutoKey1) & Hex(AutoKey2) & Hex(AutoKey3)
        ' Assigning Checked raises AutoKeyOn.CheckedChanged when the state changes, which sends
        ' the &H33 packet during load.
        AutoKeyOn.Checked = If(KTVForm.RxBuf(996) = 0, 1, 0)
        AutoKeyOff.Checked = If(KTVForm.RxBuf(996) = 1, 1, 0)
        ' The key controls stay disabled until a correct entry in AutoKeySure_Click has set
        ' AutoKeyOK.
        AutoKeyOff.Enabled = KTVForm.AutoKeyOK
        AutoKeyOn.Enabled = KTVForm.AutoKeyOK

        AutoKeyModifyText.Enabled = KTVForm.AutoKeyOK
        AutoKeyModify.Enabled = KTVForm.AutoKeyOK
    End Sub

End Class
