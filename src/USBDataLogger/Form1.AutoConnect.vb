' This part of Form1 polls on a timer for attached HID devices and keeps the instance combo box
' and the open and bootloader buttons in step with what is found. It tracks two interface slots, 0
' and 1, through mHidComm, IsUSBOpen and OpenDevicesCount, and reopens a remembered device path in
' a free slot once it reappears. Button handlers turn ControlMessages codes and optional payload
' bytes into calls to SendControlMsg, and others reset the min/max statistics. A test handler
' opens the single attached device directly, sends it a version request, then re-enumerates while
' a handle is held.
Option Strict Off
Option Explicit On

Imports USBDataLogger.My.Resources
Imports System
Imports System.Threading
Imports System.Math
Imports Microsoft.Win32.SafeHandles
Imports System.Timers
Imports HID_USB

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The handlers pass these members, so renumbering here changes what they send.
    ''' </summary>
    Public Enum ControlMessages As Byte
        SoftwareUpdate = 1
        WriteRegister = 2
        ReadRegister = 3
        StopData = 4
        StartData = 5
        PICVersion = 6
        SensorsVersion = 7
        LEDOn = 8
        LEDOff = 9
        SingleSendorWriteregister = 16
        WriteFlash = 17
        ReadFlash = 18
        GoToBootLoader = 19
        InitSensors = 20
        ReadI2CRegister = 21
        WriteI2CRegister = 22
        ButtonPressed = 23
        ''' <summary>
        ''' These codes fill the gap between 9 and 16. The values are explicit, so their place in
        ''' the list has no effect.
        ''' </summary>
        USB_EXCECUTE_REPORT_SENSOR_IS_FOUND = 10
        USB_EXCECUTE_SET_DPI = 11
        USB_EXCECUTE_DOWNLOAD_SROM = 12
        USB_EXCECUTE_ENABLE_LASERS_OUTPUT = 13
    End Enum


    ''' <summary>
    ''' Slots whose handle has gone invalid are closed first, so the open count below leaves out
    ''' dead handles.
    ''' </summary>
    Private Sub tmrAutoConnect_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles tmrAutoConnect.Elapsed
        For nItf As Int32 = 0 To 1
            If ((mHidComm(nItf) IsNot Nothing) AndAlso (mHidComm(nItf).IsInvalid)) Then
                CloseDevice(nItf)
            End If
        Next

        Dim DeviceList As New ArrayList()
        ' The entries found here are later matched against DeviceToReopen and passed to
        ' IsDeviceOpen, so they must be in the same form as the stored path.
        USBDevice.GetAllDevices(&HFAFA, VID, DeviceList)

        Dim OpenCount As Int32 = OpenDevicesCount()
        Dim Count As Int32 = DeviceList.Count
        ' The button stays enabled only while some attached device is unopened. With 1 open and 2
        ' attached it is enabled; with 2 and 2 it is not.
        btnOpen.Enabled = OpenCount < Count
        ' The label text serves as the last known count. The combo box is rebuilt only when the
        ' count changes, so the user's selection survives quiet ticks.
        If lblDeviceCount.Text <> Count.ToString Then
            lblDeviceCount.Text = Count.ToString
            CmbInst.Items.Clear()
            CmbInst.Enabled = Not (Count = 0)

            If Count = 0 Then
                CmbInst.SelectedText = ""
            Else
                Try
                    For T As Int32 = 1 To Count
                        CmbInst.Items.Add(T.ToString)
                    Next
                    ' The last opened index is reused if it is in range, otherwise the last entry
                    ' is chosen. With 2 devices and LastOpenedInstance = 3, index 1 is selected.
                    If CmbInst.Enabled = True And CmbInst.Items.Count > LastOpenedInstance Then
                        CmbInst.SelectedIndex = LastOpenedInstance
                    Else
                        If CmbInst.Enabled = True Then
                            CmbInst.SelectedIndex = CmbInst.Items.Count - 1
                        End If
                    End If
                Catch
                    ' A failure while filling the list is logged as a fixed code instead of
                    ' leaving the timer handler.
                    lstLog.Items.Add("Error 7755")
                End Try
            End If
        End If
        'You can auto connect and remember devices pulled out, but it is not good
        If Not String.IsNullOrEmpty(DeviceToReopen) Then
            ' The remembered path is dropped once it is open again or once both slots are in use.
            If IsDeviceOpen(DeviceToReopen) Then
                DeviceToReopen = Nothing
            End If
            If OpenDevicesCount() = 2 Then
                DeviceToReopen = Nothing
            End If
            ' Slot 0 is used unless it is already open, and then slot 1. The path is cleared
            ' before OpenDevice so a failed open is not retried on the next tick. The log shows
            ' the slot as 1-based.
            If DeviceList.Contains(DeviceToReopen) Then
                Dim R As Integer = 0
                Dim TName As String
                If IsUSBOpen(0) Then R = 1
                lstLog.Items.Add("Reopening device " & (R + 1).ToString & " ")
                TName = DeviceToReopen

                DeviceToReopen = Nothing
                OpenDevice(R, TName)
            End If
        End If
        btnBootLoader.Enabled = IsUSBOpen(0) Or IsUSBOpen(1)
    End Sub

    Sub MyHandler(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)
        Dim E As System.Exception = CType(args.ExceptionObject, Exception)
        Console.WriteLine("MyHandler caught : " & E.Message)
    End Sub

    ''' <summary>
    ''' For a negative value both bytes are inverted, combined, incremented and negated. For
    ''' example, FF,FE gives -(0*256 + 1 + 1) = -2, and 01,02 gives 258.
    ''' </summary>
    Private Function TwoComp2Int(ByVal ByteH As Byte, ByVal ByteL As Byte) As Int16
        'Convert two 2 complement Bytes to signed int
        Dim I As Int16
        If (ByteH And &H80) <> 0 Then
            I = CType((Int(Not ByteH) * 256), Short)
            TwoComp2Int = -(I + (Not ByteL) + 1)
        Else
            I = CType(Int(ByteH) * 256, Short)
            TwoComp2Int = I + ByteL
        End If
    End Function

    ''' <summary>
    ''' This resets the accelerometer extremes and the peak sum to zero.
    ''' </summary>
    Private Sub Btn_ClrStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ClrStat.Click
        MinX = 0
        MinY = 0
        MinZ = 0
        MaxX = 0
        MaxY = 0
        MaxZ = 0
        MaxSum = 0
    End Sub


    Private Sub btInitSensors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInitSensors.Click
        SendControlMsg(ControlMessages.InitSensors, Nothing)

    End Sub


    Private Sub btnWriteI2cReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteI2cReg.Click
        Dim sensor As Integer = 0
        ' The code is 0 when no sensor button is checked. Option Strict Off lets this Integer be
        ' narrowed into the Byte payload.
        If rbAccelerometer.Checked Then sensor = 1
        If rbMagnetometer.Checked Then sensor = 2
        If rbDigitalGyro.Checked Then sensor = 3
        ' Payload order is sensor, register address, data.
        SendControlMsg(ControlMessages.WriteI2CRegister, New Byte() {sensor, HexStToByte(textWriteAddr.Text), HexStToByte(textWriteData.Text)})
    End Sub

    Private Sub btnReadI2cReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadI2cReg.Click
        Dim sensor As Integer = 0
        If rbAccelerometer.Checked Then sensor = 1
        If rbMagnetometer.Checked Then sensor = 2
        If rbDigitalGyro.Checked Then sensor = 3
        ' Only the sensor and the address are sent.
        SendControlMsg(ControlMessages.ReadI2CRegister, New Byte() {sensor, HexStToByte(textWriteAddr.Text)})
    End Sub

    ''' <summary>
    ''' This resets the magnetometer extremes and the peak sum.
    ''' </summary>
    Private Sub BtnMagClrStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMagClrStat.Click
        MinMagX = 0
        MinMagY = 0
        MinMagZ = 0
        MaxMagX = 0
        MaxMagY = 0
        MaxMagZ = 0
        MaxMagSum = 0
    End Sub

    ''' <summary>
    ''' This resets the gyro extremes. The gyro has no sum to clear.
    ''' </summary>
    Private Sub BtnGyroClrStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGyroClrStat.Click
        GyroMin_x = 0
        GyroMin_y = 0
        GyroMin_z = 0
        GyroMax_x = 0
        GyroMax_y = 0
        GyroMax_z = 0
    End Sub

    Private Sub CmbInst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbInst.SelectedIndexChanged
        ' The combo entries are 1-based text while CurrentInstance is 0-based, so selecting "2"
        ' gives 1.
        CurrentInstance = CType(CmbInst.Text, Byte) - 1
    End Sub

    Private Sub lstLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLog.DoubleClick
        lstLog.Items.Clear()
    End Sub

    Private Sub btnBugtest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBugTest.Click
        Dim Dev As USBDevice
        Dim List As New ArrayList()
        Dim Data() As Byte
        Dim I As Integer
        USBDevice.GetAllDevices(&HFAFA, VID, List)
        ' The test runs only with exactly one device attached and not opened by this form.
        If List.Count <> 1 Then
            MessageBox.Show("Device open test procedure requires that a device shall be connected to the system")
            Exit Sub
        End If

        If IsDeviceOpen(List.Item(0)) Then
            MessageBox.Show("Device open test procedure requires that a device shall NOT be opended by the application")
            Exit Sub
        End If

        Dev = New USBDevice(List.Item(0))
        Dim ResponseBuffer As Byte() = New Byte(255) {}
        Dim Res As Int32

        ' The request frame is the byte 49 followed by the PICVersion code. The reply is read into
        ' a 256-byte buffer with a timeout argument of 1000.
        Data = New Byte() {49, ControlMessages.PICVersion}
        Dev.Write(Data, Data.Length)
        Res = Dev.Read(ResponseBuffer, 0, ResponseBuffer.Length, 1000)
        Dev.Dispose()
        Dev = Nothing

        ' A fresh handle is held open while the device list is read 101 times. Each pass must
        ' still find exactly one device, and the handle is disposed on failure and at the end.
        Dev = New USBDevice(List.Item(0))
        For I = 0 To 100
            List.Clear()
            USBDevice.GetAllDevices(&HFAFA, VID, List)
            If List.Count <> 1 Then
                MessageBox.Show("Device reported incorrect device count")
                Dev.Dispose()
                Exit Sub
            End If
        Next
        Dev.Dispose()
    End Sub

    ''' <summary>
    ''' Each Move event blocks the UI thread for 10 ms.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        System.Threading.Thread.Sleep(10)
    End Sub

End Class
