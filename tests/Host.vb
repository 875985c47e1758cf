Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program once for all tests as its start does: MainForm shown on one UI thread, which
''' every test uses (the forms' default instances belong to the thread that made them), with the
''' HID stand-in's device plugged, in a working folder of its own. The device's memory is
''' DeviceBlock; every report the device is sent is taken from standard output and recorded.
''' </summary>
Friend Module Host
    Friend Const VendorID As Integer = &H483
    Friend Const ProductID As Integer = &H5750
    Friend DeviceFile As String
    Friend StartTitle As String
    Private ReadOnly Reports As New Recorder(Console.Out)
    Private Main As Form

    ''' <summary>
    ''' The device's parameter block, at the byte offsets of KTVForm.SYSREG: music volume 100, mode 2
    ''' whose first band is 1kHz (index 199), 6.0dB (300) and Q "1.41" (16), POSIT 1 whose first band
    ''' is index 100, and the three Sub crossovers 10/type 1, 50/type 2 and 100/type 4.
    ''' </summary>
    Friend Function DeviceBlock() As Byte()
        Dim block(639) As Byte
        Dim put = Sub(offset As Integer, value As Integer)
                      block(offset) = CByte(value And &HFF)
                      block(offset + 1) = CByte(value >> 8)
                  End Sub
        put(0, 100) : put(2, 160) : put(4, 160)
        For i As Integer = 0 To 27
            block(6 + i) = 10 : block(33 + i) = 10 : block(60 + i) = 10
            put(88 + 2 * (i Mod 27), 40 * (i Mod 9)) : put(142 + 2 * (i Mod 27), 240)
            put(236 + 2 * i, 40 * (i Mod 7)) : put(292 + 2 * i, 240)
            put(362 + 2 * (i Mod 27), 40 * (i Mod 9)) : put(416 + 2 * (i Mod 27), 240)
        Next
        put(198, 361) : put(210, 68) : put(212, 68) : put(214, 68)
        put(350, 2) : put(264, 199) : put(320, 300) : block(74) = 16
        put(380, 100)
        put(470, 10) : put(472, 50) : put(474, 100) : put(476, 1) : put(478, 2) : put(480, 4)
        Return block
    End Function

    Private Function Start() As Form
        If Main IsNot Nothing Then Return Main
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
        DeviceFile = Path.GetFullPath("device.txt")
        File.WriteAllLines(DeviceFile, DeviceBlock().Select(Function(x) CStr(x)))
        Environment.SetEnvironmentVariable("KTV_HID_DEVICE", DeviceFile)
        Console.SetOut(Reports)
        Dim shown As Form = Nothing
        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 shown = Forms.MainForm
                                 shown.Show()
                                 StartTitle = shown.Text
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        Return shown
    End Function

    ''' <summary>The program's forms; call it on the UI thread, inside Run.</summary>
    Friend Function Forms() As WindowsApplication1.My.MyProject.MyForms
        Return WindowsApplication1.My.MyProject.Forms
    End Function

    Friend Function KTV() As KTVForm
        Return Forms.KTVForm
    End Function

    Friend Sub Run(ByVal action As Action)
        Main = Start()
        Main.Invoke(action)
    End Sub

    Friend Function Run(Of T)(ByVal f As Func(Of T)) As T
        Main = Start()
        Return CType(Main.Invoke(f), T)
    End Function

    ''' <summary>The reports sent to the device since the last call, as lines of hex.</summary>
    Friend Function Sent() As String()
        Return Reports.Take()
    End Function

    ''' <summary>On the first page, plugs the device in again (memory from DeviceFile), clicks 联机.</summary>
    Friend Sub Connect()
        Run(Sub()
                KTV.tabcontol.SelectedIndex = 0
                KTV.OnPlugged(HIDDLLInterface.hidGetHandle(VendorID, ProductID))
                Forms.MainForm.连接ToolStripMenuItem.PerformClick()
            End Sub)
        Sent()
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread and answers every dialog it opens (message boxes, or forms of
    ''' the type named) with answer. Returns each box's message, or each form's caption.
    ''' </summary>
    Friend Function Answering(ByVal answer As DialogResult, ByVal action As Action, Optional ByVal formType As String = "MessageBoxForm") As List(Of String)
        Dim texts As New List(Of String)
        Run(Sub()
                Dim seen As New HashSet(Of Form)
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, Sub()
                                           For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                               If f.GetType().Name = formType AndAlso seen.Add(f) Then
                                                   Dim message = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                   texts.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                                                   f.DialogResult = answer
                                               End If
                                           Next
                                       End Sub
                timer.Start()
                Try
                    action()
                Finally
                    timer.Dispose()
                End Try
            End Sub)
        Return texts
    End Function

    ''' <summary>Raises a control's protected On... event method, as a user's action would.</summary>
    Friend Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>Keeps the lines that are device reports and passes the rest on.</summary>
    Private Class Recorder
        Inherits TextWriter

        Private ReadOnly Original As TextWriter
        Private ReadOnly Lines As New List(Of String)

        Public Sub New(ByVal original As TextWriter)
            Me.Original = original
        End Sub

        Public Overrides ReadOnly Property Encoding As Text.Encoding
            Get
                Return Original.Encoding
            End Get
        End Property

        Public Overrides Sub Write(ByVal value As Char)
            Original.Write(value)
        End Sub

        Public Overrides Sub WriteLine(ByVal value As String)
            If value Is Nothing OrElse Not value.StartsWith("00 FF 55") Then
                Original.WriteLine(value)
                Return
            End If
            SyncLock Lines
                Lines.Add(value)
            End SyncLock
        End Sub

        Public Function Take() As String()
            SyncLock Lines
                Dim all = Lines.ToArray()
                Lines.Clear()
                Return all
            End SyncLock
        End Function
    End Class
End Module
