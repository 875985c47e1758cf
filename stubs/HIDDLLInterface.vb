' Stand-in for the USB HID layer (HIDDLLInterface) and the audio processor behind it; the real
' device is not rebuilt. The device counts as plugged while the environment variable
' KTV_HID_DEVICE is set. When its value names a file of one decimal byte per line (the format the
' System panel writes for a preset), the device's memory starts from that file, else from zeros.
' Every report written is printed as one line of hex on standard output.
Imports System.IO
Imports System.Runtime.CompilerServices

Public Module HIDDLLInterface

    ' The IDs KTVForm looks for.
    Private Const DeviceVendorID As Integer = &H483
    Private Const DeviceProductID As Integer = &H5750
    ' Report ID byte, then 64 bytes.
    Private Const ReportLength As Integer = 65

    Private Memory(639) As Byte
    Private Reply(ReportLength - 1) As Byte

    ''' <summary>Returns 1 for the plugged device with these IDs, 0 when there is none.</summary>
    Public Function hidGetHandle(ByVal vid As Integer, ByVal pid As Integer) As Integer
        Dim source As String = Environment.GetEnvironmentVariable("KTV_HID_DEVICE")
        If source Is Nothing OrElse vid <> DeviceVendorID OrElse pid <> DeviceProductID Then Return 0
        Memory = New Byte(639) {}
        If File.Exists(source) Then
            Dim lines() As String = File.ReadAllLines(source)
            If lines.Length > Memory.Length Then ReDim Memory(lines.Length - 1)
            For i As Integer = 0 To lines.Length - 1
                Memory(i) = CByte(lines(i))
            Next
        End If
        Return 1
    End Function

    Public Function hidGetVendorID(ByVal handle As Integer) As Integer
        Return If(handle = 1, DeviceVendorID, 0)
    End Function

    Public Function hidGetProductID(ByVal handle As Integer) As Integer
        Return If(handle = 1, DeviceProductID, 0)
    End Function

    Public Sub hidSetReadNotify(ByVal handle As Integer, ByVal notify As Boolean)
    End Sub

    ''' <summary>Takes the report that starts at first, prints it and prepares the device's answer.</summary>
    Public Function hidWriteEx(ByVal vid As Integer, ByVal pid As Integer, ByRef first As Byte) As Boolean
        Dim report(ReportLength - 1) As Byte
        For i As Integer = 0 To ReportLength - 1
            report(i) = Unsafe.Add(first, i)
        Next
        Console.WriteLine(BitConverter.ToString(report).Replace("-", " "))
        Reply = report
        If report(3) = &H3 And report(4) = &H30 Then
            ' Download: packet i carries memory bytes 64*i to 64*i+63.
            Reply = New Byte(ReportLength - 1) {}
            Array.Copy(Memory, 64 * report(5), Reply, 1, 64)
        ElseIf report(3) = &H3D And report(4) = &H31 Then
            ' Recall: packet i stores its bytes 6 to 63 at 58*i.
            Array.Copy(report, 6, Memory, 58 * report(5), 58)
        End If
        Return True
    End Function

    ''' <summary>Copies the device's answer to the last report into the buffer that starts at first.</summary>
    Public Function hidRead(ByVal handle As Integer, ByRef first As Byte) As Boolean
        For i As Integer = 0 To ReportLength - 1
            Unsafe.Add(first, i) = Reply(i)
        Next
        Return True
    End Function

End Module
