' Runs the data-logger side of the form: it opens up to two HID devices, starts one reader thread
' per open device, decodes each packet they return, and shows counters and sensor values for the
' instance picked in CmbInst. OpenDevice sets OpenedDevices for an instance before it starts
' ReaderThreadEntry. That thread calls GetUSBData in a loop, and GetUSBData hands each buffer to
' ExtractDataFromRecBuffer on the UI thread through BeginInvoke. CloseDevice clears the
' OpenedDevices entry so the loop ends, joins the thread, and only then disposes the device.
' Decoded values go into shared fields under GUILockObject. Buttons send control messages that
' start or stop streaming, read or write registers, or reset the device into its boot loader.
Imports System.IO
Imports System.Threading
Imports BootLoaderHID
Imports BootLoaderHID.BootLoaderIF
Imports HID_USB
Imports HID_USB.USBDevice
Imports Utilities.Utils
Partial Public Class Form1
    Inherits Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sends exceptions that nothing else catches, on any thread including the reader threads,
        ' to MyHandler.
        AddHandler AppDomain.CurrentDomain.UnhandledException, New UnhandledExceptionEventHandler(AddressOf MyHandler)
        CmbInst.Items.Clear()
        btnClose.Enabled = False
        ' Reader threads hand their packets to the UI thread (GetUSBData). This turns off the
        ' cross-thread check on control writes all the same.
        Control.CheckForIllegalCrossThreadCalls = False
        ' This has to run before any code that indexes the control arrays, such as CloseDevice,
        ' OpenDevice or ShowDuration, or those arrays still hold Nothing.
        FillCheckBoxPointers()
        textPacketSize0.Text = PacketSize.ToString
        textPacketSize1.Text = PacketSize.ToString
    End Sub

    ''' <summary>
    ''' Puts designer controls into arrays so the rest of the code can reach them by index. The chk
    ''' arrays are indexed by bit position 0 to 6, as RedrawCheckboxs reads them. The text arrays
    ''' are indexed by device instance 0 or 1.
    ''' </summary>
    Private Sub FillCheckBoxPointers()
        chkLedFault(0) = CheckBox30
        chkLedFault(1) = CheckBox31
        chkLedFault(2) = CheckBox32
        chkLedFault(3) = CheckBox33
        chkLedFault(4) = CheckBox34
        chkLedFault(5) = CheckBox35
        chkLedFault(6) = CheckBox36

        chkOverflow(0) = CheckBox20
        chkOverflow(1) = CheckBox21
        chkOverflow(2) = CheckBox22
        chkOverflow(3) = CheckBox23
        chkOverflow(4) = CheckBox24
        chkOverflow(5) = CheckBox25
        chkOverflow(6) = CheckBox26

        chkOtherError(0) = CheckBox10
        chkOtherError(1) = CheckBox11
        chkOtherError(2) = CheckBox12
        chkOtherError(3) = CheckBox13
        chkOtherError(4) = CheckBox14
        chkOtherError(5) = CheckBox15
        chkOtherError(6) = CheckBox16

        textTime(0) = TB_Time0
        textTime(1) = TB_Time1
        textDataPacketsCounter(0) = TB_DataPacketsCounter0
        textDataPacketsCounter(1) = TB_DataPacketsCounter1
        textErrorPacketsCounter(0) = TB_ErrorPacketsCounter0
        textErrorPacketsCounter(1) = TB_ErrorPacketsCounter1
        textNumOfsensors(0) = textNumOfSensors0
        textNumOfsensors(1) = textNumOfSensors1
        textPps(0) = TB_Pps0
        textPps(1) = TB_Pps1
        textModel(0) = LB_Model0
        textModel(1) = LB_Model1
        textBoard(0) = LB_Board0
        textBoard(1) = LB_Board1
        textSensors(0) = LB_Sensors0
        textSensors(1) = LB_Sensors1
        textSerialNumber(0) = LB_SerialNumber0
        textSerialNumber(1) = LB_SerialNumber1
        textBLVersion(0) = LB_BL_Version0
        textBLVersion(1) = LB_BL_Version1
        textSWVersion(0) = LB_SW_Version0
        textSWVersion(1) = LB_SW_Version1

    End Sub
    ''' <summary>
    ''' Copies the low seven bits of Vals onto seven checkboxes, with bit i going to Checkboxs(i).
    ''' For example, Vals = &amp;H05 checks boxes 0 and 2 and clears the rest. Bit 7 is never looked
    ''' at.
    ''' </summary>
    Private Sub RedrawCheckboxs(ByVal Vals As Byte, ByRef Checkboxs() As CheckBox)
        For i As Byte = 0 To 6
            Checkboxs(i).Checked = CBool(Vals And 1)
            Vals >>= 1
        Next
    End Sub
#Region "Reading Thread"

    ''' <summary>
    ''' Runs on its own thread for one instance and keeps polling GetUSBData. It stops only when
    ''' CloseDevice sets OpenedDevices for that instance back to the empty string. OpenDevice
    ''' therefore sets that entry before it starts the thread; otherwise the loop would end at once.
    ''' </summary>
    Sub ReaderThreadEntry(ByVal devIndex As Object)
        Dim DevInstance As Integer
        DevInstance = CInt(devIndex)
        While (OpenedDevices(DevInstance) <> "")
            GetUSBData(DevInstance)
        End While

    End Sub
    Private Sub GetUSBData(ByVal Instance As Integer)
        ' A new buffer is made on every call because the lambda queued by BeginInvoke reads it
        ' later on the UI thread. Reusing a single buffer would let the next read overwrite a
        ' packet that has not been decoded yet.
        Dim RecvBuff(200) As Byte
        Dim NumOfBytesRead As Integer = 0
        Try
            NumOfBytesRead = mHidComm(Instance).Read(RecvBuff, 0, 10)
        Catch rte As TimeoutException

        Catch ex As Exception
            ' Any other read failure stores the device's UniqueID in DeviceToReopen, which
            ' btnGotoBootLoader_Click also sets. The reader loop keeps running because
            ' OpenedDevices is not changed here.
            DeviceToReopen = mHidComm(Instance).UniqueID
            Exit Sub
        End Try
        If NumOfBytesRead = 0 Then Exit Sub


        ' The stopwatch exists only after btnStart_Click. From then on, MaxPacketInterval keeps
        ' the longest gap in milliseconds between two successful reads, and the restart measures
        ' each gap on its own.
        If Stopwatch(Instance) IsNot Nothing Then
            MaxPacketInterval(Instance) = CInt(Math.Max(Stopwatch(Instance).ElapsedMilliseconds, MaxPacketInterval(Instance)))
            Stopwatch(Instance).Restart()

        End If

        BeginInvoke(Sub() ExtractDataFromRecBuffer(Instance, RecvBuff, NumOfBytesRead))


    End Sub

    ''' <summary>
    ''' Sorts a packet by its first byte together with its length, so a known type byte with the
    ''' wrong length is logged and dropped. Error packets are accepted at any nonzero length.
    ''' Counters are updated for every instance, but the shared display values are updated only for
    ''' CurrentInstance.
    ''' </summary>
    Private Sub ExtractDataFromRecBuffer(ByVal Instance As Integer, ByRef RecvBuff() As Byte, ByVal DataLen As Integer)
        Dim DataPacket, SpecialPacket, DataPacket9DOF, ErrorPacket As Boolean
        Dim index As Integer
        DataPacket = (RecvBuff(0) = &H30 And DataLen = PacketSize)
        SpecialPacket = (RecvBuff(0) = &H33 And DataLen = SpecialPacketSize)
        DataPacket9DOF = (RecvBuff(0) = &H34 And DataLen = PacketData9DOFSize)
        ErrorPacket = (RecvBuff(0) = &H35 And DataLen > 0)

        If Not (DataPacket Or SpecialPacket Or ErrorPacket Or DataPacket9DOF) Then
            lstLog.Items.Add("Packet received with wrong size - " & DataLen.ToString)
            Exit Sub
        End If

        If DataPacket Or SpecialPacket Or DataPacket9DOF Then
            ' Byte 1 is a rolling sequence number that DebugPackCnt predicts. A gap adds the
            ' missed count to DebugLostPack. For example, expecting 5 and receiving 8 adds 3.
            ' Expecting 250 and receiving 2 wraps and adds 2 + (256 - 250) = 8. The check is
            ' skipped while DataPacketsCounter is 0, so the first packet after a reset only syncs
            ' the count.
            If RecvBuff(1) <> DebugPackCnt(Instance) Then
                If DataPacketsCounter(Instance) Then
                    If RecvBuff(1) >= DebugPackCnt(Instance) Then
                        DebugLostPack(Instance) += CByte(RecvBuff(1) - DebugPackCnt(Instance))
                    Else
                        DebugLostPack(Instance) += (RecvBuff(1) + (256 - DebugPackCnt(Instance)))
                    End If
                End If
                DebugPackCnt(Instance) = RecvBuff(1)
            End If
            ' Moves the expected sequence number to the next value, wrapping 255 back to 0 so that
            ' the CByte conversion cannot overflow.
            If DebugPackCnt(Instance) = 255 Then DebugPackCnt(Instance) = 0 Else DebugPackCnt(Instance) = CByte(DebugPackCnt(Instance) + 1)
            DataPacketsCounter(Instance) += 1
            If chkWriteLog.Checked Then WriteLog(RecvBuff, DataLen)
        End If
        If ErrorPacket Then
            ' A ReadFlash reply carries flash data and is not counted as an error. A PICVersion reply
            ' is reported but also left out of ErrorPacketsCounter.
            Select Case RecvBuff(1)
                Case ControlMessages.ReadFlash
                    FlashDataReceived(RecvBuff)
                Case Else
                    If RecvBuff(1) <> ControlMessages.PICVersion Then ErrorPacketsCounter(Instance) += 1
                    ReportError(RecvBuff, DataLen)
            End Select
        End If
        ' The other instance has already been counted above, but its sensor values are not decoded
        ' into the shared display fields.
        If Instance <> CurrentInstance Then Exit Sub
        If DataPacket Then

            ' The reset button clears ABS_Y1 and ABS_Y2, and this block reads and writes them
            ' along with the other decoded values under GUILockObject.
            SyncLock GUILockObject
                CBFaultData = RecvBuff(3)
                CBOverflowData = RecvBuff(4)
                CBOtherErrorData = RecvBuff(5)

                ' The byte layout depends on the model string. For AT100 and LT100, each signed
                ' value goes to TwoComp2Int with its higher-index byte first, so bytes 8 and 6
                ' form DY1. A model matching none of these strings leaves DY1 and DY2 as they
                ' were, and the previous values are added again.
                If mModel(Instance) = "HT100" Then
                    DY1 = RecvBuff(6)
                    DY2 = RecvBuff(7)
                    SH1 = RecvBuff(12)
                    SH2 = RecvBuff(13)
                ElseIf mModel(Instance) = "AT100" Or mModel(Instance) = "LT100" Then
                    DY1 = TwoComp2Int(RecvBuff(8), RecvBuff(6))
                    DY2 = TwoComp2Int(RecvBuff(9), RecvBuff(7))
                    SH1 = RecvBuff(10)
                    SH2 = RecvBuff(11)
                ElseIf mModel(Instance) = "TBD" Then
                    DY1 = RecvBuff(8)
                    DY2 = RecvBuff(9)
                    SH1 = RecvBuff(14)
                    SH2 = RecvBuff(15)

                End If
                ' ABS_Y1 and ABS_Y2 keep a running sum of the per-packet deltas from the last
                ' Start onward.
                ABS_Y1 = ABS_Y1 + DY1
                ABS_Y2 = ABS_Y2 + DY2
            End SyncLock

        ElseIf SpecialPacket Then
            SyncLock GUILockObject
                If LoadCellActive Then
                    ' Builds an unsigned 16-bit value with the low byte at the lower index. For
                    ' example, byte 6 = &H34 and byte 7 = &H12 give &H1234 = 4660.
                    ADC0Result = RecvBuff(7) : ADC0Result <<= 8 : ADC0Result += RecvBuff(6)
                    ADC1Result = RecvBuff(13) : ADC1Result <<= 8 : ADC1Result += RecvBuff(12)
                End If

                ' Bytes 12 and 13 are read for the load cell above and again here, so which value
                ' they hold depends on which flag is set.
                If AccelerometerActive Then
                    Acc_x = TwoComp2Int(RecvBuff(13), RecvBuff(12))
                    Acc_y = TwoComp2Int(RecvBuff(15), RecvBuff(14))
                    Acc_z = TwoComp2Int(RecvBuff(17), RecvBuff(16))
                    MaxX = Math.Max(Acc_x, MaxX)
                    MaxY = Math.Max(Acc_y, MaxY)
                    MaxZ = Math.Max(Acc_z, MaxZ)
                    MinX = Math.Min(Acc_x, MinX)
                    MinY = Math.Min(Acc_y, MinY)
                    MinZ = Math.Min(Acc_z, MinZ)
                    ' Keeps the largest vector length seen, scaled by AccResolution. For example,
                    ' raw axes 3, 4 and 0 give a length of 5, which is then multiplied by
                    ' AccResolution.
                    MaxSum = CSng(Math.Max(MaxSum, (Math.Pow(Math.Pow(Acc_x, 2) + Math.Pow(Acc_y, 2) + Math.Pow(Acc_z, 2), 0.5)) * AccResolution))
                End If
                If MagnetometerActive Then
                    Mag_x = TwoComp2Int(RecvBuff(19), RecvBuff(18))
                    Mag_y = TwoComp2Int(RecvBuff(21), RecvBuff(20))
                    Mag_z = TwoComp2Int(RecvBuff(23), RecvBuff(22))
                    MaxMagX = Math.Max(Mag_x, MaxMagX)
                    MaxMagY = Math.Max(Mag_y, MaxMagY)
                    MaxMagZ = Math.Max(Mag_z, MaxMagZ)
                    MinMagX = Math.Min(Mag_x, MinMagX)
                    MinMagY = Math.Min(Mag_y, MinMagY)
                    MinMagZ = Math.Min(Mag_z, MinMagZ)
                    MaxMagSum = CSng(Math.Max(MaxMagSum, (Math.Pow(Math.Pow(Mag_x, 2) + Math.Pow(Mag_y, 2) + Math.Pow(Mag_z, 2), 0.5)) * MagResolution))
                End If
                ' The analog gyro is read as unsigned 16-bit values and the digital gyro as signed
                ' ones from the same bytes 6 to 11. When both flags are set, the analog form wins.
                If AnalogGyroActive Then
                    Gyro_x = RecvBuff(7) : Gyro_x <<= 8 : Gyro_x += RecvBuff(6)
                    Gyro_y = RecvBuff(9) : Gyro_y <<= 8 : Gyro_y += RecvBuff(8)
                    Gyro_z = RecvBuff(11) : Gyro_z <<= 8 : Gyro_z += RecvBuff(10)
                ElseIf DigitalGyroActive Then
                    Gyro_x = TwoComp2Int(RecvBuff(7), RecvBuff(6))
                    Gyro_y = TwoComp2Int(RecvBuff(9), RecvBuff(8))
                    Gyro_z = TwoComp2Int(RecvBuff(11), RecvBuff(10))
                End If
            End SyncLock

        ElseIf DataPacket9DOF Then
            SyncLock GUILockObject
                CBFaultData = RecvBuff(3)
                CBOverflowData = RecvBuff(4)
                CBOtherErrorData = RecvBuff(5)

                If mModel(Instance) = "HT100" Then
                ElseIf mModel(Instance) = "AT100" Or mModel(Instance) = "LT100" Then
                    ' The analog part holds eight samples at a stride of three bytes starting at
                    ' byte 6. Sample i uses bytes 6+3i and 7+3i, so the last one uses bytes 27 and
                    ' 28. Byte 8, the third byte of the first sample, is taken as SH1.
                    SH1 = RecvBuff(8)
                    DY1 = TwoComp2Int(RecvBuff(7), RecvBuff(6))
                    ' All eight samples are added into ABS_Y1, while DY1 keeps only the first
                    ' sample.
                    For samples As Integer = 0 To 7
                        ABS_Y1 = ABS_Y1 + TwoComp2Int(RecvBuff(7 + (samples * 3)), RecvBuff(6 + (samples * 3)))
                    Next

                ElseIf mModel(Instance) = "TBD" Then
                End If

                ' From byte 30 on, the layout is: temperature at 30, status at 31, gyro at 32 to
                ' 37, accelerometer at 38 to 43, and magnetometer at 44 to 49.
                index = 30 ' Skip to the end of the current analog sampels

                If DigitalGyroActive Then
                    ' These two text boxes are written directly here on the UI thread, unlike the
                    ' other values, which go into shared fields.
                    TBStatus.Text = RecvBuff(index + 1).ToString
                    TBTemp.Text = RecvBuff(index).ToString
                    Gyro_x = TwoComp2Int(RecvBuff(index + 3), RecvBuff(index + 2))
                    Gyro_y = TwoComp2Int(RecvBuff(index + 5), RecvBuff(index + 4))
                    Gyro_z = TwoComp2Int(RecvBuff(index + 7), RecvBuff(index + 6))
                End If
                If AccelerometerActive Then
                    Acc_x = TwoComp2Int(RecvBuff(index + 9), RecvBuff(index + 8))
                    Acc_y = TwoComp2Int(RecvBuff(index + 11), RecvBuff(index + 10))
                    Acc_z = TwoComp2Int(RecvBuff(index + 13), RecvBuff(index + 12))
                    MaxX = Math.Max(Acc_x, MaxX)
                    MaxY = Math.Max(Acc_y, MaxY)
                    MaxZ = Math.Max(Acc_z, MaxZ)
                    MinX = Math.Min(Acc_x, MinX)
                    MinY = Math.Min(Acc_y, MinY)
                    MinZ = Math.Min(Acc_z, MinZ)
                    MaxSum = CSng(Math.Max(MaxSum, (Math.Pow(Math.Pow(Acc_x, 2) + Math.Pow(Acc_y, 2) + Math.Pow(Acc_z, 2), 0.5)) * AccResolution))

                End If
                If MagnetometerActive Then
                    Mag_x = TwoComp2Int(RecvBuff(index + 14), RecvBuff(index + 15))
                    Mag_y = TwoComp2Int(RecvBuff(index + 16), RecvBuff(index + 17))
                    Mag_z = TwoComp2Int(RecvBuff(index + 18), RecvBuff(index + 19))
                    MaxMagX = Math.Max(Mag_x, MaxMagX)
                    MaxMagY = Math.Max(Mag_y, MaxMagY)
                    MaxMagZ = Math.Max(Mag_z, MaxMagZ)
                    MinMagX = Math.Min(Mag_x, MinMagX)
                    MinMagY = Math.Min(Mag_y, MinMagY)
                    MinMagZ = Math.Min(Mag_z, MinMagZ)
                    MaxMagSum = CSng(Math.Max(MaxMagSum, (Math.Pow(Math.Pow(Mag_x, 2) + Math.Pow(Mag_y, 2) + Math.Pow(Mag_z, 2), 0.5)) * MagResolution))
                End If
            End SyncLock

        End If
    End Sub

    ' Called to determine whether a given device interface is currently open
    Private Function IsDeviceOpen(ByVal DevUniqueID As String) As Boolean
        ' Only slots 0 and 1 are checked, which matches the two instances the form supports.
        For X As Byte = 0 To 1
            If Not mHidComm(X) Is Nothing Then
                If mHidComm(X).UniqueID = DevUniqueID Then Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' An instance counts as open only when its device object exists and its handle is not marked
    ''' invalid.
    ''' </summary>
    Public Function IsUSBOpen(ByVal Instance As Integer) As Boolean
        Dim returnValue As Boolean = False
        If Not mHidComm(Instance) Is Nothing Then
            If Not mHidComm(Instance).IsInvalid Then
                returnValue = True
            End If
        End If
        Return returnValue
    End Function

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' An empty instance choice disables the Open button until something else enables it again.
        If CmbInst.Text = "" Then
            btnOpen.Enabled = False
            Exit Sub
        End If
        Dim Devices As New ArrayList()
        GetAllDevices(64250, VID, Devices)
        Dim numOfDevices As Integer = Devices.Count
        Dim openedDevicesCount As Integer = OpenDevicesCount()

        ' Adds the devices in the returned list to those this form already has open. The chosen
        ' 1-based instance number must not be larger than this sum.
        Dim NumOfDevicesFound As Integer = numOfDevices + openedDevicesCount
        CurrentInstance = CByte(CmbInst.Text) - 1
        Dim InstanceNumber As Byte = CByte(CurrentInstance + 1)

        If numOfDevices = 0 Then
            MsgBox("Cant find attached device", MsgBoxStyle.Critical, "Error")
        ElseIf NumOfDevicesFound < (InstanceNumber) Then
            MsgBox("Device Instance " & InstanceNumber.ToString & " number is not valid", MsgBoxStyle.Critical, "Error")
        ElseIf IsUSBOpen(CurrentInstance) Then
            MsgBox("Device Instance " & InstanceNumber.ToString & " Already Opened. Please Close First.", MsgBoxStyle.Critical, "Error")

        Else
            Dim DevUniqueID As String = ""
            ' When the chosen index is past the end of the list, the first listed device is used
            ' instead. For example, with instance 2 chosen and only one device listed,
            ' CurrentInstance = 1 is greater than 0, so Devices(0) is opened.
            If CurrentInstance > Devices.Count - 1 Then
                DevUniqueID = CStr(Devices(0))
            Else
                DevUniqueID = CStr(Devices(CurrentInstance))
            End If
            If IsDeviceOpen(DevUniqueID) Then
                MsgBox("Device Instance " & InstanceNumber.ToString & " Already Opened. Please Close First.", MsgBoxStyle.Critical, "Error")
            Else
                OpenDevice(CurrentInstance, DevUniqueID)
            End If
        End If

        Exit Sub


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If IsUSBOpen(CurrentInstance) Then btnStop.PerformClick()
        CloseDevice(CurrentInstance)
        CloseLog()
    End Sub

    Private Sub CloseDevice(ByVal DeviceIdx As Integer)
        ' Clearing this entry first is what ends ReaderThreadEntry's loop. The Join then waits for
        ' that thread to finish before the device is disposed below, so the thread never reads
        ' from a disposed device.
        OpenedDevices(DeviceIdx) = ""
        If Not ReadThread(DeviceIdx) Is Nothing Then
            ReadThread(DeviceIdx).Join()
            'end reading thready
            ReadThread(DeviceIdx) = Nothing
        End If
        ' Runs before the counters are touched, so the last duration and per-packet time stay on
        ' screen after the close.
        ShowDuration(DeviceIdx)
        textSerialNumber(DeviceIdx).Text = ""
        textBLVersion(DeviceIdx).Text = ""
        textSWVersion(DeviceIdx).Text = ""
        textBoard(DeviceIdx).Text = ""
        textSensors(DeviceIdx).Text = ""
        textModel(DeviceIdx).Text = ""
        NumOfsensors(DeviceIdx) = 0
        If Not mHidComm(DeviceIdx) Is Nothing Then

            mHidComm(DeviceIdx).Dispose()
            mHidComm(DeviceIdx) = Nothing
            ' Forces a generation-0 collection right after the dispose.
            GC.Collect(0, GCCollectionMode.Forced)
            lstLog.Items.Add("Instance " & (DeviceIdx + 1).ToString & " Closed.")
        Else
            lstLog.Items.Add("Instance " & (DeviceIdx + 1).ToString & " was already Closed.")
        End If
        Exit Sub

    End Sub
    Private Sub OpenDevice(ByVal DeviceIndex As Integer, ByVal DevUniqueID As String)
        Dim DevInst As Integer = DeviceIndex + 1
        ' The log is opened again on every open, and btnClose_Click closes it.
        OpenLog(Application.StartupPath)

        ErrorPacketsCounter(DeviceIndex) = 0
        DataPacketsCounter(DeviceIndex) = 0
        textDataPacketsCounter(DeviceIndex).Text = "0"
        textErrorPacketsCounter(DeviceIndex).Text = "0"
        textTime(DeviceIndex).Text = "0"
        ProgressBar1.Value = 0
        ' A slot that is not Nothing already holds a device, so the open is refused and the slot's
        ' state stays as it was.
        If mHidComm(DeviceIndex) Is Nothing Then

            'new device - open it
            mHidComm(DeviceIndex) = New USBDevice(DevUniqueID)
        Else
            lstLog.Items.Add("Can't open USB instance " & DevInst.ToString & "UniqueID " & DevUniqueID & " - already open!?")
            Exit Sub
        End If

        ' Device has started. Inspect the state, and
        ' go our separate ways depending on what we find

        If Not HandleBootLoaderState(DeviceIndex) Then Exit Sub

        If Not (mHidComm(DeviceIndex) Is Nothing) Then


            btnClose.Enabled = True 'We have at least one opned device
            lstLog.Items.Add("Instance " & DevInst.ToString & " Opened.")
            ' Must be set before the thread starts, because the reader loop runs only while this
            ' entry is non-empty.
            OpenedDevices(DeviceIndex) = mHidComm(DeviceIndex).UniqueID
            mHidComm(DeviceIndex).Inst = CStr(DeviceIndex)
            LastOpenedInstance = CByte(DeviceIndex)
            ' This start time is what ShowDuration measures from until btnStart_Click sets a new
            ' one.
            StartTime(DeviceIndex) = DateTime.Now
            ReadThread(DeviceIndex) = New Thread(AddressOf ReaderThreadEntry)
            ReadThread(DeviceIndex).Priority = ThreadPriority.Highest
            ' A foreground thread keeps the process alive while it runs. Form1_FormClosed
            ' therefore closes each open instance, and that close ends and joins the thread.
            ReadThread(DeviceIndex).IsBackground = False
            ReadThread(DeviceIndex).Start(DeviceIndex)

            ' This is the same message btnStop sends. btnStart sends StartData instead.
            Call SendControlMsg(DeviceIndex, ControlMessages.StopData, Nothing)
        Else
            btnOpen.Enabled = True
            Exit Sub
        End If
        btnOpen.Enabled = True
    End Sub
    ''' <summary>
    ''' Sends StartData first and then clears the counters and sequence tracking. A new Stopwatch is
    ''' made, so MaxPacketInterval is measured only from this start.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Call SendControlMsg(CurrentInstance, ControlMessages.StartData, Nothing)
        ErrorPacketsCounter(CurrentInstance) = 0
        DataPacketsCounter(CurrentInstance) = 0
        DebugPackCnt(CurrentInstance) = 0
        DebugLostPack(CurrentInstance) = 0
        MaxPacketInterval(CurrentInstance) = 0
        ABS_Y1 = 0
        ABS_Y2 = 0

        Stopwatch(CurrentInstance) = New Stopwatch()
        Stopwatch(CurrentInstance).Start()
        StartTime(CurrentInstance) = DateTime.Now
        lstLog.Items.Add("Instanse " & (CurrentInstance + 1).ToString & " Started.")
        Exit Sub
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' ShowDuration runs after the stop message to freeze the elapsed time and the per-packet
        ' figure for this instance.
        Call SendControlMsg(CurrentInstance, ControlMessages.StopData, Nothing)
        lstLog.Items.Add("Instanse " & (CurrentInstance + 1).ToString & " Stopped.")
        ShowDuration(CurrentInstance)
        Exit Sub
    End Sub

    ''' <summary>Shows the seconds since Start (or since the open) and the milliseconds per packet.</summary>
    Private Sub ShowDuration(ByVal Instance As Integer)
        ' The seconds value written here is parsed back with CDbl on the next line to work out the
        ' per-packet figure.
        textTime(Instance).Text = DateTime.Now.Subtract(StartTime(Instance)).TotalSeconds.ToString
        ' Data and error packets are both counted, and a zero count is handled separately to avoid
        ' dividing by zero.
        Dim NumOfPackets As Long = DataPacketsCounter(Instance) + ErrorPacketsCounter(Instance)
        If NumOfPackets = 0 Then
            textPps(Instance).Text = "0"
        Else
            ' Gives milliseconds per packet, not packets per second. For example, 10 seconds over
            ' 2000 packets gives (10 / 2000) * 1000 = 5.
            textPps(Instance).Text = CStr((CDbl(textTime(Instance).Text) / (NumOfPackets)) * 1000)
        End If
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' btnClose_Click works on CurrentInstance, so each open instance is selected in turn
        ' before the click is raised.
        If IsUSBOpen(0) Then
            CurrentInstance = 0
            Me.btnClose.PerformClick()
        End If


        If IsUSBOpen(1) Then
            CurrentInstance = 1
            Me.btnClose.PerformClick()
        End If

    End Sub

    Private Sub btnPicVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPicVersion.Click
        SendControlMsg(ControlMessages.PICVersion, Nothing)
    End Sub

    Private Sub btnSensorsSoftwareDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensorsSoftwareDownload.Click
        Call SendControlMsg(ControlMessages.SoftwareUpdate, Nothing)
    End Sub


    Private Sub btnWriteData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteData.Click
        ' Sends two bytes, the register address and then the data, each parsed from hex text by
        ' HexStToByte.
        SendControlMsg(ControlMessages.WriteRegister, New Byte() {HexStToByte(textWriteAddr.Text), HexStToByte(textWriteData.Text)})
    End Sub

    Private Sub btnReadData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadData.Click
        ' Sends only the address byte. The reply arrives as a packet of the error type and goes
        ' through ReportError.
        SendControlMsg(ControlMessages.ReadRegister, New Byte() {HexStToByte(textWriteAddr.Text)})
    End Sub

    Private Sub btnGetSROMID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetSROMID.Click
        SendControlMsg(ControlMessages.SensorsVersion, Nothing)
    End Sub

    Private Sub LoadFWFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFD.InitialDirectory = Application.StartupPath
        OpenFD.Title = "Open MFW File"
        OpenFD.Filter = "MFW Files|*.mfw"
        Dim CancelChosen As DialogResult = OpenFD.ShowDialog()
        If CancelChosen = Windows.Forms.DialogResult.Cancel Then Exit Sub
        TextBoxEncFname.Text = OpenFD.FileName ' store the selected file name

    End Sub

    Private Sub btnEncript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        ' Holds up to 16 key bytes filled from Key.txt. Any position the file does not supply
        ' stays 0.
        Dim Key(15) As Byte
        OpenFD.InitialDirectory = Application.StartupPath
        OpenFD.Title = "Open Hex File"
        OpenFD.FileName = ""
        OpenFD.Filter = "Hex Files|*.hex"
        Dim CancelChosen As DialogResult = OpenFD.ShowDialog()
        If CancelChosen = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim HEXFName As String = OpenFD.FileName 'Full path and file name
        Dim KeyHexStr As String = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\Key.txt")
        ' Key.txt holds comma-separated hex values. Each one is prefixed with &H and converted by
        ' Val, and the loop runs once per entry, so a file with more than 16 entries would index
        ' past the end of Key.
        Dim StrKey() As String = Split(KeyHexStr, ",")
        Dim i As Integer
        For i = 0 To StrKey.Length - 1
            Key(i) = CByte(Val("&H" & StrKey(i)))
        Next
        ' The output is named after the hex file with an .mfw extension, and the text box shows
        ' that name in the hex file's folder.
        EncryptHEX(HEXFName, IO.Path.GetFileNameWithoutExtension(HEXFName) + ".mfw", Key)
        TextBoxEncFname.Text = IO.Path.GetDirectoryName(HEXFName) + "\" + IO.Path.GetFileNameWithoutExtension(HEXFName) + ".mfw"
        lstLog.Items.Add("File Encrypted to:")
        lstLog.Items.Add(TextBoxEncFname.Text)

    End Sub

    Private Sub btnGotoBootLoader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBootLoader.Click
        lstLog.Items.Add("Sending reset command to device")
        SendControlMsg(ControlMessages.GoToBootLoader, Nothing)
        ' Stores the current device's UniqueID in DeviceToReopen after the reset command, the same
        ' field GetUSBData sets when a read fails.
        DeviceToReopen = mHidComm(CurrentInstance).UniqueID
    End Sub

    Private Sub btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        lstLog.Items.Clear()
    End Sub

#End Region

End Class
