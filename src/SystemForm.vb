' Manages sound-parameter presets for the form held in KTVForm: it stores or recalls them on the
' device by sending short commands, and saves, lists, loads and deletes them as ".audio" files in
' an "audio.presets" folder under the current directory. Saving copies KTVForm.RxBuf to a file one
' number per line, and loading reads the lines back into RxBuf before converting it and refreshing
' the controls. ListViewShow rebuilds the list from the folder after each save or delete.
' Selecting a list row puts its name without the extension into PCModeName, which the save and
' load messages then show.
Imports System.IO
Imports System.IO.Directory
Imports System.Math
Imports System.Threading


Public Class SystemForm
    Public AdminKey As String = "000000"
    ''' <summary>
    ''' Set when a device mode recall starts and not cleared anywhere in this form.
    ''' </summary>
    Public RecallModeFlag As Boolean
    ''' <summary>
    ''' True only while KTVForm.InitControlData runs during a file load, so code it reaches can tell
    ''' a file load apart from other updates.
    ''' </summary>
    Public PCRecall As Boolean

    Private Sub SaveMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMode.Click
        ' cmd(4) holds five bytes; only the first two are set, so the rest are sent as zero.
        Dim cmd(4) As Byte
        cmd(0) = &H3
        cmd(1) = &H39
        KTVForm.CommandSend(cmd)
        If KTVForm.English Then
            MsgBox("Save current parameters to device success!")
        Else
            MsgBox("保存当前参数到设备成功！")
        End If
    End Sub

    Private Sub RecallMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecallMode.Click
        Dim cmd(3) As Byte
        cmd(0) = &H3
        cmd(1) = &H38
        cmd(2) = 0
        cmd(3) = 0
        ' With no mode selected nothing is sent.
        If DeviceModeSel.SelectedIndex < 0 Then Exit Sub
        KTVForm.SendEnable = True
        cmd(2) = CByte(DeviceModeSel.SelectedIndex)
        KTVForm.CommandSend(cmd)
        ' The chosen mode index is also written into RxBuf at that position before reconnecting.
        KTVForm.RxBuf(1374) = CByte(DeviceModeSel.SelectedIndex)
        RecallModeFlag = True
        ' Waits 2.5 seconds on the UI thread before Connect_Click runs.
        Thread.Sleep(2500)
        KTVForm.Connect_Click()
    End Sub

    Private Sub SaveModeToPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveModeToPC.Click
        Dim fileDir As String = GetCurrentDirectory()
        Dim filename As String
        Dim file() As String
        Dim replaceQuestion As String
        Dim filestreamw As StreamWriter
        Dim i As Integer
        fileDir &= "\audio.presets"  '获取当前目录
        file = System.IO.Directory.GetFiles(fileDir)  '获取所有文件
        If KTVForm.English Then
            ' filename holds the prompt text until the loop below reuses it for file names.
            filename = "Enter the parameter name first!"
            replaceQuestion = "Do you want to replace the original parameter '"
        Else
            filename = "请先输入参数名称！"
            replaceQuestion = "是否替换原来的参数‘"
        End If
        If PCModeName.Text = "" Then
            MsgBox(filename)
            Exit Sub
        End If
        For Each fil As String In file
            filename = Path.GetFileName(fil)
            ' The typed name gets ".audio" added unless it already ends with it, so "Rock" and
            ' "Rock.audio" both match "Rock.audio". Cancel aborts the save and OK lets it
            ' overwrite.
            If filename = PCModeName.Text & If(Strings.Right(PCModeName.Text, 6) = ".audio", "", ".audio") Then
                If MsgBox(replaceQuestion & filename & "’？", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        Next
        If (Strings.Right(PCModeName.Text, 6) = ".audio") Then
            fileDir = fileDir & "\" & PCModeName.Text
        Else
            fileDir = fileDir & "\" & PCModeName.Text & ".audio"
        End If
        filestreamw = New StreamWriter(fileDir)
        ' StructToByte runs before the write loop, so the file gets RxBuf as it stands after that
        ' call.
        KTVForm.StructToByte()
        ' The bound is inclusive, so RX_LENGTH + 1 values are written, matching the read loop in
        ' UploadToDevice_Click.
        For i = 0 To KTVForm.RX_LENGTH
            filestreamw.WriteLine(CInt(KTVForm.RxBuf(i)))             '写进文件
        Next
        filestreamw.Close()
        ListViewShow()
        If KTVForm.English Then
            MsgBox("Storage parameter " & PCModeName.Text & " Successfully!")
        Else
            MsgBox("存储参数" & PCModeName.Text & "成功！")
        End If
    End Sub

    Public Sub ListViewShow()
        ListView1.Items.Clear()
        Dim filename As String
        Dim extension As String
        Dim file As String()
        Dim X As Integer = 0
        Dim fileDir As String = GetCurrentDirectory()
        fileDir &= "\audio.presets"  '获取当前目录
        file = System.IO.Directory.GetFiles(fileDir)  '获取所有文件
        For Each fil As String In file                            ' 循环处理每个文件
            filename = Path.GetFileName(fil)
            ' InStrRev returns 0 when there is no dot, so Mid then returns the whole name.
            extension = Mid(filename, InStrRev(filename, ".") + 1)
            If extension = "audio" Then
                ' Rows are numbered from 1 in folder order, and the file name goes in the second
                ' column.
                ListView1.Items.Add(CStr(X + 1))
                ListView1.Items(X).SubItems.Add(filename)
                X += 1
            End If
        Next
    End Sub

    Private Sub SystemForm_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        KTVForm.HeartBeatDisCnt = 2
    End Sub

    Private Sub SystemForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fileDir As String = GetCurrentDirectory()
        fileDir &= "\audio.presets"  '获取当前目录
        ' The folder must exist before ListViewShow, because Directory.GetFiles throws on a
        ' missing directory.
        If Not Exists(fileDir) Then
            CreateDirectory(fileDir)
        End If
        ListViewShow()
        KTVForm.Language_Change(KTVForm.English)
    End Sub

    Private Sub UploadToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadToDevice.Click, ListView1.DoubleClick
        Dim fileDir As String
        Dim message As String
        Dim i As Integer
        Dim filestreamr As StreamReader
        If KTVForm.English Then
            message = "Please select a parameter!"
        Else
            message = "请选择一项参数!"
        End If
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox(message)
            Exit Sub
        End If
        fileDir = GetCurrentDirectory()
        fileDir &= "\audio.presets"
        fileDir = fileDir & "\" & ListView1.Items(ListView1.SelectedItems.Item(0).Index).SubItems(1).Text
        filestreamr = New StreamReader(fileDir)
        Using filestreamr
            For i = 0 To KTVForm.RX_LENGTH
                ' Each line must parse to a value from 0 to 255, or CByte throws.
                KTVForm.RxBuf(i) = CByte(filestreamr.ReadLine())           '读出文件
            Next
        End Using
        KTVForm.ByteToStruct()
        ' Sending is switched off and delayed while the controls are refreshed from the loaded
        ' values, then re-enabled once RecallData has run.
        KTVForm.SendEnable = False
        KTVForm.SendDelay = True
        PCRecall = True
        KTVForm.InitControlData()
        PCRecall = False
        KTVForm.RecallData()
        KTVForm.SendDelay = False
        KTVForm.SendEnable = True
        If KTVForm.English Then
            MsgBox("Call parameters " & PCModeName.Text & " Successfully!")
        Else
            MsgBox("调用参数" & PCModeName.Text & "成功！")
        End If
    End Sub


    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If (ListView1.SelectedItems.Count > 0) Then
            PCModeName.Text = ListView1.Items(ListView1.SelectedItems.Item(0).Index).SubItems(1).Text
            ' Drops the last six characters, so "Rock.audio" shows as "Rock".
            PCModeName.Text = PCModeName.Text.Substring(0, PCModeName.Text.Length - 6)
        End If
    End Sub

    Private Sub DeletePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelectMode.Click
        Dim fileDir As String
        Dim message As String
        Dim answer As MsgBoxResult
        If ListView1.SelectedItems.Count > 0 Then
            If KTVForm.English Then
                message = "Do you really want to delete this parameter?"
            Else
                message = "您确定要删掉该模式？"
            End If
            ' Only Yes deletes the file; No and Cancel leave it.
            answer = MsgBox(message, MsgBoxStyle.YesNoCancel)
            If answer = MsgBoxResult.Yes Then
                fileDir = GetCurrentDirectory()
                fileDir &= "\audio.presets"
                fileDir = fileDir & "\" & ListView1.Items(ListView1.SelectedItems.Item(0).Index).SubItems(1).Text
                File.Delete(fileDir)
                ' The list is rebuilt, so the rows after the deleted one are renumbered.
                ListViewShow()
            End If
        End If
    End Sub
End Class
