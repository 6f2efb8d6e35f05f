' Test helpers: a folder of stand-in boards (stubs/HID_USB reads HID_USB_BOARDS) and a Form1 driven
' as a user drives it, with its message loop pumped while waiting.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class BoardFolder
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "boards-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Dir)
        File.WriteAllText(Path.Combine(Dir, "key.txt"), "2B,7E,15,16,28,AE,D2,A6,AB,F7,15,88,09,CF,4F,3C")
        Environment.SetEnvironmentVariable("HID_USB_BOARDS", Dir)
    End Sub

    ''' <summary>Plugs in a board: Firmware is the 16-char version string, Samples the lines it streams.</summary>
    Public Sub Add(ByVal Name As String, ByVal Firmware As String, ByVal Mask As Integer, ParamArray Samples() As String)
        File.WriteAllLines(Path.Combine(Dir, Name & ".samples"), Samples)
        File.WriteAllText(Path.Combine(Dir, Name), String.Join(vbLf, "VID=1240", "PID=64250", "Serial=SN-" & Name,
            "Bootloader=BL 1.00", "Firmware=" & Firmware, "SensorMask=" & Mask, "SROM=2A 03", "Samples=" & Name & ".samples", "Key=key.txt"))
    End Sub

    Public Sub Unplug(ByVal Name As String)
        File.Move(Path.Combine(Dir, Name), Path.Combine(Dir, "." & Name))
    End Sub

    Public Sub PlugBack(ByVal Name As String)
        File.Move(Path.Combine(Dir, "." & Name), Path.Combine(Dir, Name))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("HID_USB_BOARDS", Nothing)
        Try
            Directory.Delete(Dir, True)
        Catch
        End Try
    End Sub
End Class

Public Module FormDriver

    ''' <summary>A data packet of the given type and length: Bytes are (index, value) pairs.</summary>
    Public Function Packet(ByVal Type As Byte, ByVal Length As Integer, ParamArray Bytes() As Integer) As String
        Dim P(Length - 1) As Byte
        P(0) = Type
        For i As Integer = 0 To Bytes.Length - 2 Step 2
            P(Bytes(i)) = CByte(Bytes(i + 1))
        Next
        Return BitConverter.ToString(P).Replace("-", " ")
    End Function

    ''' <summary>Pumps the message loop until Condition holds; False after TimeoutMs.</summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal TimeoutMs As Integer = 5000) As Boolean
        Dim Until As Date = Now.AddMilliseconds(TimeoutMs)
        Do
            Application.DoEvents()
            If Condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While Now < Until
        Return False
    End Function

    Public Sub Pump(ByVal Ms As Integer)
        WaitFor(Function() False, Ms)
    End Sub

    Public Function LogLines(ByVal F As USBDataLogger.Form1) As List(Of String)
        Return F.lstLog.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToList()
    End Function

    Public Function LogHas(ByVal F As USBDataLogger.Form1, ByVal Text As String) As Boolean
        Return LogLines(F).Any(Function(i) i.Contains(Text))
    End Function

    Public Function WaitLog(ByVal F As USBDataLogger.Form1, ByVal Text As String, Optional ByVal TimeoutMs As Integer = 5000) As Boolean
        Return WaitFor(Function() LogHas(F, Text), TimeoutMs)
    End Function

    ''' <summary>Shows Form1 and waits for auto-connect to count Boards attached boards.</summary>
    Public Function StartForm(ByVal Boards As Integer) As USBDataLogger.Form1
        Dim F As New USBDataLogger.Form1()
        F.Show()
        Assert.True(WaitFor(Function() F.lblDeviceCount.Text = Boards.ToString), "Attached Devices: " & F.lblDeviceCount.Text)
        Return F
    End Function

    ''' <summary>Opens the board of instance N (1 or 2) with the instance list and Open.</summary>
    Public Sub OpenInstance(ByVal F As USBDataLogger.Form1, ByVal N As Integer)
        F.CmbInst.SelectedIndex = N - 1
        F.btnOpen.PerformClick()
        Assert.True(WaitLog(F, "Instance " & N & " Opened."))
        Assert.True(WaitFor(Function() F.btnStart.Enabled AndAlso F.btnBootLoader.Enabled))
    End Sub

    ''' <summary>Plugs in board B1 (an HT100 streaming Samples), starts the form and opens instance 1.</summary>
    Public Function Opened(ByVal Boards As BoardFolder, ParamArray Samples() As String) As USBDataLogger.Form1
        Boards.Add("B1", "0100000001010100", 63, Samples)
        Dim F = StartForm(1)
        OpenInstance(F, 1)
        Return F
    End Function

    ''' <summary>Clicks B once it is enabled, as a user waits for it.</summary>
    Public Sub Click(ByVal B As Button)
        Assert.True(WaitFor(Function() B.Enabled), B.Name & " stays disabled")
        B.PerformClick()
    End Sub

    Public Sub CloseForm(ByVal F As USBDataLogger.Form1)
        F.Close()
        F.Dispose()
        Pump(50)
    End Sub
End Module
