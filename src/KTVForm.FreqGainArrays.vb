' Fills the equalizer's frequency and gain DomainUpDown lists and the gain trackbars for three
' groups of nine bands (Music, Sur, and the numbered output controls). It also gives each control
' a Tag equal to its band position within its group, sets default selections, and wires shared
' event handlers. FreqArray, GainArray and GainTrabarArray are filled in the same group order, so
' list position i belongs to group i \ 9 with Tag i Mod 9. Both init methods append to the
' collections and insert items without clearing them, so each is meant to run once per form.
' Handlers are attached only after defaults are set, so setup raises no change events.
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GAIN_OUT37 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT37 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB37 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT39 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT39 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT39 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB39 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT34 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT34 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT34 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB34 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT45 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT45 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT45 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB45 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT42 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT42 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT42 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB42 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT48 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT48 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT48 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB48 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT46 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT46 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT46 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB46 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT41 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT41 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT41 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB41 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT43 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT43 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT43 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB43 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT47 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT47 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT47 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB47 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT49 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT49 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT49 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB49 As System.Windows.Forms.TrackBar
    Friend WithEvents FREQ_OUT44 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUT44 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Q_OUT44 As System.Windows.Forms.DomainUpDown
    Friend WithEvents GAIN_OUTTB44 As System.Windows.Forms.TrackBar
    Friend WithEvents BYPASS_OUT4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RESET_OUT4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LoVolL As System.Windows.Forms.Label
    Friend WithEvents LoVol As System.Windows.Forms.TrackBar
    Friend WithEvents Mode As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SubMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label261 As System.Windows.Forms.Label
    Friend WithEvents LPF_INAT As System.Windows.Forms.ComboBox
    Friend WithEvents LPF_INAL As System.Windows.Forms.Label
    Friend WithEvents Label839 As System.Windows.Forms.Label
    Friend WithEvents LPF_INA As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents HPF_INAT As System.Windows.Forms.ComboBox
    Friend WithEvents Label271 As System.Windows.Forms.Label
    Friend WithEvents HPF_INAL As System.Windows.Forms.Label
    Friend WithEvents Label840 As System.Windows.Forms.Label
    Friend WithEvents HPF_INA As System.Windows.Forms.TrackBar
    Friend WithEvents Location1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label115 As System.Windows.Forms.Label

    Private Sub KTVForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    ''' <summary>
    ''' Builds FreqArray, then fills each listed frequency control with 362 labels read from
    ''' FreqTable, picks a default band frequency from its Tag, and hooks the shared EQ handlers.
    ''' </summary>
    Sub InitFreqArray()

        ' The add order fixes each control's list position, and that position alone decides its
        ' Tag and TabIndex in the loop below.
        FreqArray.Add(MusicFreqEQ1)
        FreqArray.Add(MusicFreqEQ2)
        FreqArray.Add(MusicFreqEQ3)
        FreqArray.Add(MusicFreqEQ4)
        FreqArray.Add(MusicFreqEQ5)
        FreqArray.Add(MusicFreqEQ6)
        FreqArray.Add(MusicFreqEQ7)
        FreqArray.Add(MusicFreqEQ8)
        FreqArray.Add(MusicFreqEQ9)

        FreqArray.Add(SurFreqEQ1)
        FreqArray.Add(SurFreqEQ2)
        FreqArray.Add(SurFreqEQ3)
        FreqArray.Add(SurFreqEQ4)
        FreqArray.Add(SurFreqEQ5)
        FreqArray.Add(SurFreqEQ6)
        FreqArray.Add(SurFreqEQ7)
        FreqArray.Add(SurFreqEQ8)
        FreqArray.Add(SurFreqEQ9)


        FreqArray.Add(FREQ_OUT21)
        FreqArray.Add(FREQ_OUT22)
        FreqArray.Add(FREQ_OUT23)
        FreqArray.Add(FREQ_OUT24)
        FreqArray.Add(FREQ_OUT25)
        FreqArray.Add(FREQ_OUT26)
        FreqArray.Add(FREQ_OUT27)
        FreqArray.Add(FREQ_OUT28)
        FreqArray.Add(FREQ_OUT29)

        ' SurFreqEQ5 is appended a second time at position 27, and the loop bound Count - 2 stops
        ' at position 26, so this final entry receives no items, Tag or handlers here.
        FreqArray.Add(SurFreqEQ5)

        Dim i As Integer
        Dim j As Integer
        Dim freqdomain As DomainUpDown


        For i = 0 To FreqArray.Count - 2
            freqdomain = FreqArray(i)

            ' Walking j downward while inserting at 396 - j places FreqTable(396) at index 0 and
            ' FreqTable(35) at index 361, so list index k always shows FreqTable(396 - k).
            For j = 396 To 35 Step -1
                ' Values under 1000 keep an "Hz" suffix; larger ones are divided by 1000, so a
                ' table value of 1500 becomes "1.5kHz".
                If (FreqTable(j) < 1000) Then
                    freqdomain.Items.Insert(396 - j, FreqTable(j) & "Hz")
                Else
                    freqdomain.Items.Insert(396 - j, FreqTable(j) / 1000 & "kHz")
                End If


            Next
            ' Frequency controls take TabIndex 5*i and gain controls take 5*i+1, so a band's
            ' frequency and gain sit next to each other in tab order.
            freqdomain.TabIndex = 5 * i
            freqdomain.TextAlign = HorizontalAlignment.Center

            ' Tag is the band number 0 to 8 within the control's group of nine, which is how the
            ' shared handlers tell bands apart.
            If i < 9 Then
                freqdomain.Tag = i
            ElseIf i < 18 Then
                freqdomain.Tag = i - 9
            ElseIf i < 27 Then
                freqdomain.Tag = i - 18
            End If

            '360-350*tag/9 is the freq table mapping
            freqdomain.SelectedIndex = 360 - freqdomain.Tag * 350 / 9

            ' The formula above works through the Object Tag, yields a Double, and is rounded into
            ' the Integer index. Tag 0 gives 360, Tag 4 gives 360 - 155.6 = 204.4, which becomes
            ' 204, and Tag 8 gives 48.9, which becomes 49. Positions 7 and 8, the last two Music
            ' bands, then override to 193 and 100, while the Sur and output groups keep the
            ' formula value.
            If (i = 7) Then
                freqdomain.SelectedIndex = 193
            ElseIf (i = 8) Then
                freqdomain.SelectedIndex = 100
            End If

            ' Attaching handlers after SelectedIndex is set keeps the default selection from
            ' reaching EQ_Changed during setup.
            AddHandler freqdomain.SelectedItemChanged, AddressOf EQ_Changed
            AddHandler freqdomain.KeyPress, AddressOf EQFreq_KeyPress
            AddHandler freqdomain.GotFocus, AddressOf EQ_GetFocus
            AddHandler freqdomain.LostFocus, AddressOf EQ_LostFocus

            ' Because every insert goes in front of existing entries, an item already held before
            ' the loop ends up at index 362. Only in that case is the count 363, and removing it
            ' leaves exactly the 362 table labels.
            If freqdomain.Items.Count = 363 Then
                freqdomain.Items.RemoveAt(362)
            End If
        Next


    End Sub

    ''' <summary>
    ''' Builds GainArray and GainTrabarArray in the same group order, fills each gain list with 361
    ''' dB labels, sets both kinds of control to the 0.0 dB default, and hooks their handlers.
    ''' </summary>
    Sub InitGainArray()
        GainArray.Add(MusicGainEQ1)
        GainArray.Add(MusicGainEQ2)
        GainArray.Add(MusicGainEQ3)
        GainArray.Add(MusicGainEQ4)
        GainArray.Add(MusicGainEQ5)
        GainArray.Add(MusicGainEQ6)
        GainArray.Add(MusicGainEQ7)
        GainArray.Add(MusicGainEQ8)
        GainArray.Add(MusicGainEQ9)

        GainArray.Add(SurGainEQ1)
        GainArray.Add(SurGainEQ2)
        GainArray.Add(SurGainEQ3)
        GainArray.Add(SurGainEQ4)
        GainArray.Add(SurGainEQ5)
        GainArray.Add(SurGainEQ6)
        GainArray.Add(SurGainEQ7)
        GainArray.Add(SurGainEQ8)
        GainArray.Add(SurGainEQ9)

        GainArray.Add(GAIN_OUT21)
        GainArray.Add(GAIN_OUT22)
        GainArray.Add(GAIN_OUT23)
        GainArray.Add(GAIN_OUT24)
        GainArray.Add(GAIN_OUT25)
        GainArray.Add(GAIN_OUT26)
        GainArray.Add(GAIN_OUT27)
        GainArray.Add(GAIN_OUT28)
        GainArray.Add(GAIN_OUT29)

        Dim j As Integer
        Dim i As Integer
        Dim Gaindomain As DomainUpDown
        Dim GainTrackBar As TrackBar

        For i = 0 To GainArray.Count - 1
            Gaindomain = GainArray(i)

            ' Index k is labelled (360 - k) * 0.1 - 24 dB with one decimal, so index 0 reads
            ' "12.0dB" and index 360 reads "-24.0dB", in 0.1 dB steps.
            For j = 360 To 0 Step -1
                Gaindomain.Items.Insert(360 - j, String.Format("{0:0.0}", (j * 0.1 - 24)) + "dB")
            Next

            ' Index 120 comes from j = 240, whose label is 240 * 0.1 - 24 = 0.0, giving "0.0dB".
            Gaindomain.SelectedIndex = 120
            Gaindomain.TabIndex = 5 * i + 1
            Gaindomain.TextAlign = HorizontalAlignment.Center

            ' As with frequency, handlers are attached after the default selection so setup raises
            ' no EQ_Changed.
            AddHandler Gaindomain.SelectedItemChanged, AddressOf EQ_Changed
            AddHandler Gaindomain.KeyPress, AddressOf EQGain_KeyPress
            AddHandler Gaindomain.GotFocus, AddressOf EQ_GetFocus
            AddHandler Gaindomain.LostFocus, AddressOf EQ_LostFocus

            ' This uses the same Tag scheme as the frequency controls, so a gain control and the
            ' frequency control at the same list position carry equal Tags.
            If i < 9 Then
                Gaindomain.Tag = i
            ElseIf i < 18 Then
                Gaindomain.Tag = i - 9
            ElseIf i < 27 Then
                Gaindomain.Tag = i - 18
            End If
        Next

        ' Trackbars follow the same Music, Sur, output order, so GainTrabarArray(i) sits beside
        ' GainArray(i) for the same band.
        GainTrabarArray.Add(MusicGainTraBar1)
        GainTrabarArray.Add(MusicGainTraBar2)
        GainTrabarArray.Add(MusicGainTraBar3)
        GainTrabarArray.Add(MusicGainTraBar4)
        GainTrabarArray.Add(MusicGainTraBar5)
        GainTrabarArray.Add(MusicGainTraBar6)
        GainTrabarArray.Add(MusicGainTraBar7)
        GainTrabarArray.Add(MusicGainTraBar8)
        GainTrabarArray.Add(MusicGainTraBar9)

        GainTrabarArray.Add(SurTrackBar1)
        GainTrabarArray.Add(SurTrackBar2)
        GainTrabarArray.Add(SurTrackBar3)
        GainTrabarArray.Add(SurTrackBar4)
        GainTrabarArray.Add(SurTrackBar5)
        GainTrabarArray.Add(SurTrackBar6)
        GainTrabarArray.Add(SurTrackBar7)
        GainTrabarArray.Add(SurTrackBar8)
        GainTrabarArray.Add(SurTrackBar9)

        GainTrabarArray.Add(GAIN_OUTTB21)
        GainTrabarArray.Add(GAIN_OUTTB22)
        GainTrabarArray.Add(GAIN_OUTTB23)
        GainTrabarArray.Add(GAIN_OUTTB24)
        GainTrabarArray.Add(GAIN_OUTTB25)
        GainTrabarArray.Add(GAIN_OUTTB26)
        GainTrabarArray.Add(GAIN_OUTTB27)
        GainTrabarArray.Add(GAIN_OUTTB28)
        GainTrabarArray.Add(GAIN_OUTTB29)

        For i = 0 To GainTrabarArray.Count - 1
            GainTrackBar = GainTrabarArray(i)
            ' Maximum must be raised before Value is set, because TrackBar rejects a Value above
            ' the current Maximum.
            GainTrackBar.Maximum = 360
            ' 240 is the j that produced "0.0dB", the same default as list index 120. Trackbar
            ' value v and gain-list index 360 - v name the same dB label.
            GainTrackBar.Value = 240
            ' ValueChanged is hooked only after the default Value is assigned, so setup does not
            ' call GainTrackbarChanged.
            AddHandler GainTrackBar.ValueChanged, AddressOf GainTrackbarChanged

            ' Only 27 trackbars are added, so just the first three branches assign Tags here,
            ' matching the gain and frequency lists.
            If i < 9 Then
                GainTrackBar.Tag = i
            ElseIf i < 18 Then
                GainTrackBar.Tag = i - 9
            ElseIf i < 27 Then
                GainTrackBar.Tag = i - 18
            ElseIf i < 36 Then
                GainTrackBar.Tag = i - 27
            ElseIf i < 45 Then
                GainTrackBar.Tag = i - 36
            ElseIf i < 54 Then
                GainTrackBar.Tag = i - 45
            End If
        Next

    End Sub


End Class
