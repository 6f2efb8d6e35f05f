Imports System.ComponentModel
Imports BootLoaderHID
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the report of the incoming data from the device
    ''' </summary>
    ''' <param name="sender">Class that sends the event </param>
    ''' <param name="e">Timer arguments</param>
    ''' <remarks></remarks>
    Private Sub DisplayTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles DisplayTimer.Elapsed
        textErrorPacketsCounter(0).Text = ErrorPacketsCounter(0).ToString
        textDataPacketsCounter(0).Text = DataPacketsCounter(0).ToString
        textErrorPacketsCounter(1).Text = ErrorPacketsCounter(1).ToString
        textDataPacketsCounter(1).Text = DataPacketsCounter(1).ToString

        TB_Lost0.Text = DebugLostPack(0).ToString
        TB_Lost1.Text = DebugLostPack(1).ToString
        TB_PacketInterval1.Text = MaxPacketInterval(0).ToString
        TB_PacketInterval2.Text = MaxPacketInterval(1).ToString

        ' Controls are enabled while either device is open.
        Dim state As Boolean = IsUSBOpen(0) Or IsUSBOpen(1)
        btnBootLoader.Enabled = state
        btnClose.Enabled = state
        btnGetPicVersion.Enabled = state
        btnGetSROMID.Enabled = state
        btnReadData.Enabled = state
        btnSensorsSoftwareDownload.Enabled = state
        btInitSensors.Enabled = state
        btnGetSROMID.Enabled = state
        btnStart.Enabled = state
        btnStop.Enabled = state
        btnWriteData.Enabled = state
        btnTestFlash.Enabled = state
        btnWriteI2cReg.Enabled = state
        btnReadI2cReg.Enabled = state

        chkLed1.Enabled = state
        chkLed2.Enabled = state
        chkLed3.Enabled = state
        chkLed4.Enabled = state
        chkLed5.Enabled = state
        chkLed6.Enabled = state

        ProgressBar1.Enabled = state

        ' A count of zero is shown as a blank field rather than 0.
        If NumOfsensors(0) = 0 Then
            textNumOfsensors(0).Text = ""
        Else
            textNumOfsensors(0).Text = NumOfsensors(0).ToString
        End If
        If NumOfsensors(1) = 0 Then
            textNumOfsensors(1).Text = ""
        Else
            textNumOfsensors(1).Text = NumOfsensors(1).ToString
        End If

        RedrawCheckboxs(CBFaultData, chkLedFault)
        RedrawCheckboxs(CBOverflowData, chkOverflow)
        RedrawCheckboxs(CBOtherErrorData, chkOtherError)

        If state Then
            ' An SH1 of 255 is shown as Disabled for all three optical values.
            If SH1 = 255 Then
                LB_SensorData_DY1.Text = "Disabled"
                LB_SensorData_SH1.Text = "Disabled"
                LB_SensorData_Y1.Text = "Disabled"
            Else
                ' The three optical values are read together under GUILockObject.
                SyncLock GUILockObject
                    LB_SensorData_DY1.Text = DY1.ToString("00000")
                    LB_SensorData_Y1.Text = ABS_Y1.ToString("00000")
                    LB_SensorData_SH1.Text = SH1.ToString("00000")
                End SyncLock
            End If
        End If

        If LoadCellActive Then
            SyncLock GUILockObject
                TB_AN0.Text = ADC0Result.ToString
                ' Maps the 0-1023 ADC range onto 0-200 pixels; 512 gives about 100.
                AN0Panel.Width = (ADC0Result * 200) / 1023
                TB_AN1.Text = ADC1Result.ToString
                AN1Panel.Width = (ADC1Result * 200) / 1023
            End SyncLock
        End If

        If AnalogGyroActive Or DigitalGyroActive Then
            Dim max As Single
            Dim x_raw, y_raw, z_raw As Integer
            Dim Gx, Gy, Gz As Single
            Dim GyroScale As Single = 1.0F
            ' Static, so the full-scale value persists across ticks and only grows. Starting at -1
            ' makes the first reading always set it, and it never drops below 1.
            Static GabsMax As Single = -1

            If AnalogGyroActive Then
                SyncLock GUILockObject
                    ' Scales a 0-1023 count to 0-3300 millivolts; 512 gives 1652.
                    x_raw = (Gyro_x / 1023) * 3300
                    y_raw = (Gyro_y / 1023) * 3300
                    z_raw = (Gyro_z / 1023) * 3300
                End SyncLock
                ' All-zero raw values leave the rates at zero instead of the -8.18 rad/s the 1500
                ' offset would produce.
                If x_raw = 0 And y_raw = 0 And z_raw = 0 Then
                    Gx = 0
                    Gy = 0
                    Gz = 0
                Else
                    ' Subtracting 1500 and dividing by 3.2 gives degrees per second, which
                    ' Math.PI/180 turns into radians per second; 1820 gives 100 deg/s, shown as
                    ' 1.745.
                    Gx = ((x_raw - 1500) / 3.2) * (Math.PI / 180)
                    Gy = ((y_raw - 1500) / 3.2) * (Math.PI / 180)
                    Gz = ((z_raw - 1500) / 3.2) * (Math.PI / 180)
                End If
            ElseIf DigitalGyroActive Then
                SyncLock GUILockObject ' make certain we copy the integers in an atomic way
                    Gx = Gyro_x
                    Gy = Gyro_y
                    Gz = Gyro_z
                End SyncLock
                ' Digital raw counts are scaled only at display time; 10000 counts show as 1.527.
                ' The analog path keeps a scale of 1 because its values are already converted.
                GyroScale = 0.00015271631F
            End If

            ' Extremes are kept in raw units and multiplied by GyroScale only when shown.
            GyroMax_x = Math.Max(GyroMax_x, Gx)
            GyroMax_y = Math.Max(GyroMax_y, Gy)
            GyroMax_z = Math.Max(GyroMax_z, Gz)

            GyroMin_x = Math.Min(GyroMin_x, Gx)
            GyroMin_y = Math.Min(GyroMin_y, Gy)
            GyroMin_z = Math.Min(GyroMin_z, Gz)

            max = Math.Max(Math.Max(Math.Abs(Gx), Math.Abs(Gy)), Math.Abs(Gz))
            ' A digital reading of 20000 counts is 3.054, so full scale becomes 4.
            If (max >= GabsMax / GyroScale) Then
                ' adjust the scale if we marginally reach the current end of scale
                GabsMax = Math.Max(Math.Ceiling(max * GyroScale), 1)
            End If

            ' display in the progress bars
            TB_GYRO_X.Value = CInt(Gx * GyroScale / GabsMax * 32768.0F)
            ' The bar value is the reading as a fraction of full scale times 32768; 3.054 at full
            ' scale 4 gives 25021.
            TB_GYRO_Y.Value = CInt(Gy * GyroScale / GabsMax * 32768.0F)
            TB_GYRO_Z.Value = CInt(Gz * GyroScale / GabsMax * 32768.0F)

            LB_GYRO_X.Text = (Gx * GyroScale).ToString("0.000")
            LB_GYRO_Y.Text = (Gy * GyroScale).ToString("0.000")
            LB_GYRO_Z.Text = (Gz * GyroScale).ToString("0.000")

            LB_GYRO_X.ForeColor = If(Gx < 0, Color.Red, Color.Black)
            LB_GYRO_Y.ForeColor = If(Gy < 0, Color.Red, Color.Black)
            LB_GYRO_Z.ForeColor = If(Gz < 0, Color.Red, Color.Black)

            LB_GYRO_MaxX.Text = (GyroMax_x * GyroScale).ToString("0.000")
            LB_GYRO_MaxY.Text = (GyroMax_y * GyroScale).ToString("0.000")
            LB_GYRO_MaxZ.Text = (GyroMax_z * GyroScale).ToString("0.000")

            LB_GYRO_MinX.Text = (GyroMin_x * GyroScale).ToString("0.000")
            LB_GYRO_MinY.Text = (GyroMin_y * GyroScale).ToString("0.000")
            LB_GYRO_MinZ.Text = (GyroMin_z * GyroScale).ToString("0.000")

            If AnalogGyroActive Then
                LB_GYRO_V_X.Text = x_raw.ToString("0000")
                LB_GYRO_V_Y.Text = y_raw.ToString("0000")
                LB_GYRO_V_Z.Text = z_raw.ToString("0000")
            End If
        End If

        If AccelerometerActive Then
            Static AccGabsMax As Integer = -1
            Dim max As Integer
            Dim LocalAccX As Integer
            Dim LocalAccY As Integer
            Dim LocalAccZ As Integer

            SyncLock GUILockObject
                LocalAccX = Acc_x
                LocalAccY = Acc_y
                LocalAccZ = Acc_z
            End SyncLock

            max = Math.Max(Math.Max(Math.Abs(LocalAccX), Math.Abs(LocalAccY)), Math.Abs(LocalAccZ))
            ' Same growing full scale as the gyro, with AccResolution converting counts to g.
            If (max >= AccGabsMax / AccResolution) Then
                ' adjust the scale if we marginally reach the current end of scale
                AccGabsMax = CInt(Math.Max(Math.Ceiling(max * AccResolution), 1))
                LB_g1.Text = AccGabsMax.ToString() + " g"
                ' The lower label mirrors the upper one: 4 g gives -4 g.
                LB_g2.Text = (-AccGabsMax).ToString() + " g"
            End If

            ' display in the progress bars
            LB_X.Text = (LocalAccX * AccResolution).ToString("0.000")
            LB_Y.Text = (LocalAccY * AccResolution).ToString("0.000")
            LB_Z.Text = (LocalAccZ * AccResolution).ToString("0.000")

            LB_X.ForeColor = If(LocalAccX < 0, Color.Red, Color.Black)
            LB_Y.ForeColor = If(LocalAccY < 0, Color.Red, Color.Black)
            LB_Z.ForeColor = If(LocalAccZ < 0, Color.Red, Color.Black)

            ' Normalized readings lie between -1 and 1 of the current full scale.
            a_x = LocalAccX * AccResolution / AccGabsMax ' normalize to 1g
            a_y = LocalAccY * AccResolution / AccGabsMax ' normalize to 1g
            a_z = LocalAccZ * AccResolution / AccGabsMax ' normalize to 1g

            TB_X.Value = CInt(LocalAccX * AccResolution / AccGabsMax * 32768.0F)
            TB_Y.Value = CInt(LocalAccY * AccResolution / AccGabsMax * 32768.0F)
            TB_Z.Value = CInt(LocalAccZ * AccResolution / AccGabsMax * 32768.0F)

            'updated 4.02
            LB_SumG.Text = ((((LocalAccX ^ 2) + (LocalAccY ^ 2) + (LocalAccZ ^ 2)) ^ 0.5) * AccResolution).ToString("0.000") + " (" + MaxSum.ToString("0.000") + ")"

            ' update maximum and minimum values
            LB_MaxX.Text = (MaxX * AccResolution).ToString("0.000")
            LB_MaxY.Text = (MaxY * AccResolution).ToString("0.000")
            LB_MaxZ.Text = (MaxZ * AccResolution).ToString("0.000")

            LB_MinX.Text = (MinX * AccResolution).ToString("0.000")
            LB_MinY.Text = (MinY * AccResolution).ToString("0.000")
            LB_MinZ.Text = (MinZ * AccResolution).ToString("0.000")

            ' Any exception from the 3D view is caught and dropped, so the magnetometer update
            ' below still runs.
            Try
                ' update openGL model:
                CsglView1.m_ZAxis = LocalAccY + 0.1
                ' Axes are remapped for the 3D view: its Z takes Y, its Y takes Z and its X takes
                ' negated X.
                CsglView1.m_YAxis = LocalAccZ + 0.1
                CsglView1.m_XAxis = -LocalAccX + 0.1
                CsglView1.Refresh()
            Catch
            End Try
        End If

        If MagnetometerActive Then
            Static MagGabsMax As Integer = -1
            Dim max As Integer
            Dim MagX As Integer
            Dim MagY As Integer
            Dim MagZ As Integer

            SyncLock GUILockObject
                MagX = Mag_x
                MagY = Mag_y
                MagZ = Mag_z
            End SyncLock

            max = Math.Max(Math.Max(Math.Abs(MagX), Math.Abs(MagY)), Math.Abs(MagZ))
            If (max >= MagGabsMax / MagResolution) Then
                ' adjust the scale if we marginally reach the current end of scale
                MagGabsMax = CInt(Math.Max(Math.Ceiling(max * MagResolution), 1))
            End If

            ' Scaled readings are also stored in fields, not only written to labels.
            m_x = MagX * MagResolution
            m_y = MagY * MagResolution
            m_z = MagZ * MagResolution

            ' display in the progress bars
            LB_MAG_X.Text = (MagX * MagResolution).ToString("0.000")
            LB_MAG_Y.Text = (MagY * MagResolution).ToString("0.000")
            LB_MAG_Z.Text = (MagZ * MagResolution).ToString("0.000")
            LB_MAG_X.ForeColor = If(MagX < 0, Color.Red, Color.Black)
            LB_MAG_Y.ForeColor = If(MagY < 0, Color.Red, Color.Black)
            LB_MAG_Z.ForeColor = If(MagZ < 0, Color.Red, Color.Black)

            TB_MAG_X.Value = CInt(MagX * MagResolution / MagGabsMax * 32768.0F)
            TB_MAG_Y.Value = CInt(MagY * MagResolution / MagGabsMax * 32768.0F)
            TB_MAG_Z.Value = CInt(MagZ * MagResolution / MagGabsMax * 32768.0F)

            ' Raw (300, 400, 0) has length 500 and shows 0.474.
            LB_SumMAG.Text = ((((MagX ^ 2) + (MagY ^ 2) + (MagZ ^ 2)) ^ 0.5) * MagResolution).ToString("0.000")

            ' update maximum and minimum values
            LB_MAG_MaxX.Text = (MaxMagX * MagResolution).ToString("0.000")
            LB_MAG_MaxY.Text = (MaxMagY * MagResolution).ToString("0.000")
            LB_MAG_MaxZ.Text = (MaxMagZ * MagResolution).ToString("0.000")

            LB_MAG_MinX.Text = (MinMagX * MagResolution).ToString("0.000")
            LB_MAG_MinY.Text = (MinMagY * MagResolution).ToString("0.000")
            LB_MAG_MinZ.Text = (MinMagZ * MagResolution).ToString("0.000")
        End If


    End Sub

    ''' <summary>
    ''' Set global flags according to the firmware version.
    ''' For example: whether the gyro is digital or analog.
    ''' Seperate the different elements in the firmware version.
    ''' </summary>
    ''' <param name="strFirmwareVersion">The firmware sting version</param>
    ''' <remarks></remarks>
    Private Sub DetermineHardwareType(ByVal strFirmwareVersion As String)
        ' The version string must have at least 16 characters or Substring throws. Characters 0-1
        ' are the build, 8-9 the model, 10-11 the circuit, 12-13 the sensor set and 14-15 the
        ' second version.
        Dim circuit As String   ' Circuit type
        Dim MySensor As String  ' Sensor type
        ' The defaults of 6 sensors and mask 63 stay in force when the model code is unknown. The
        ' mask always has one bit per sensor, so 6 gives 63, 2 gives 3 and 1 gives 1.
        NumOfsensors(CurrentInstance) = 6
        NumOfSensorsMask(CurrentInstance) = 63

        ' These flags are single fields, not per instance, so the device identified last decides
        ' which sensor panels the display timer draws.
        LoadCellActive = False
        AccelerometerActive = False
        MagnetometerActive = False
        AnalogGyroActive = False
        DigitalGyroActive = False

        'Build Version:
        lstLog.Items.Add("Build Version: " + strFirmwareVersion.Substring(0, 2))
        'BelsaniaVersion:
        lstLog.Items.Add("Belsania Version: " + strFirmwareVersion.Substring(14, 2))

        ' Decode the HW type:
        Select Case (strFirmwareVersion.Substring(8, 2))
            Case "00"
                lstLog.Items.Add("Device Model: TBD")
                NumOfsensors(CurrentInstance) = 2
                NumOfSensorsMask(CurrentInstance) = 3
                mModel(CurrentInstance) = "TBD"
            Case "01"
                lstLog.Items.Add("Device Model: HT100")
                mModel(CurrentInstance) = "HT100"
                NumOfsensors(CurrentInstance) = 6
                NumOfSensorsMask(CurrentInstance) = 63
            Case "02"
                lstLog.Items.Add("Device Model: AT100")
                NumOfsensors(CurrentInstance) = 2
                NumOfSensorsMask(CurrentInstance) = 3
                mModel(CurrentInstance) = "AT100"
            Case "03"
                lstLog.Items.Add("Device Model: LT100")
                NumOfsensors(CurrentInstance) = 2
                NumOfSensorsMask(CurrentInstance) = 3
                mModel(CurrentInstance) = "LT100"
            Case Else
                lstLog.Items.Add("Unknown Device Model")
                mModel(CurrentInstance) = ""

        End Select
        textModel(CurrentInstance).Text = mModel(CurrentInstance)

        ' Decode the circuit type
        Select Case (strFirmwareVersion.Substring(10, 2))
            Case "01"
                circuit = "MBRD001_A"
            Case "02"
                circuit = "MBRD002_A"
            Case "03"
                circuit = "MBRD003_A"
            Case "04"
                circuit = "MBRD004_A"
            ' Runs after the model switch, so a sensor or adapter board overrides the model's
            ' count with a single sensor; moving this switch first would let the model undo it.
            Case "07"  ' sensor board
                circuit = "PCB-20-01-01-A" ' Sensor board
                NumOfsensors(CurrentInstance) = 1
                NumOfSensorsMask(CurrentInstance) = 1
            Case "08"  ' adapter board
                circuit = "PCB-20-02-01-A" ' Adapter board
                NumOfsensors(CurrentInstance) = 1
                NumOfSensorsMask(CurrentInstance) = 1
            Case Else
                circuit = "Unknown"
        End Select
        lstLog.Items.Add("Circuit type: " + circuit)
        textBoard(CurrentInstance).Text = circuit

        ' Decode the sensor type:
        Select Case (strFirmwareVersion.Substring(12, 2))
            Case "01"
                MySensor = "ADNS6010"
            Case "02"
                MySensor = "ADNS6090"
            Case "03"
                MySensor = "ADNS9500 + ADXL345"
            Case "05"
                MySensor = "ADNS9500"
            Case "06"
                MySensor = "ADNS9500 + LYPR540AH + LSM303DLH"
                AccelerometerActive = True
                ' AccResolution is set only for sensor codes 06 and 07; any other code leaves the
                ' previous value in place.
                AccResolution = MBRD_003A_AccResolution
                MagnetometerActive = True
                AnalogGyroActive = True
            Case "07"
                MySensor = "ADNS9500 + L3G4200D + LSM303DLH"
                AccelerometerActive = True
                AccResolution = MBRD_003A_AccResolution
                MagnetometerActive = True
                DigitalGyroActive = True
            Case "08"
                MySensor = "ADNS6010 + LOAD_CELL"
                LoadCellActive = True
            Case "09"
                MySensor = "ADNS6090 + LOAD_CELL"
                LoadCellActive = True
            Case Else
                MySensor = "Unknown"
        End Select
        lstLog.Items.Add("Sensor Type: " + MySensor)
        textSensors(CurrentInstance).Text = MySensor

    End Sub

    ''' <summary>
    ''' Handle the error packets (0x81 - part 2)
    ''' </summary>
    ''' <param name="DataBuff">Data buffer of the incoming data</param>
    ''' <param name="DataLen">Length of the packet</param>
    ''' <remarks></remarks>
    Private Sub ReportError(ByRef DataBuff() As Byte, ByVal DataLen As Integer)
        'The log window gets clearned when there are more then 100 lines in it.
        If (lstLog.Items.Count > 100) Then lstLog.Items.Clear()

        ' DataBuff(1) holds the reply code, DataBuff(2) usually a sensor bitmask or an address.
        Select Case (DataBuff(1))
            Case ControlMessages.SoftwareUpdate, 135 ' Software download is done
                ' DataBuff(2) is a per-sensor bitmask; equal to the full mask means every sensor
                ' reported success.
                If (DataBuff(2) = NumOfSensorsMask(CurrentInstance)) Then
                    lstLog.Items.Add("Software download completed for all " + NumOfsensors(CurrentInstance).ToString() + " sensors.")
                Else
                    lstLog.Items.Add("Software download failed for sensors " + ParseSensorsNumbers(DataBuff(2)) + ".")
                End If
            Case ControlMessages.ReadRegister  ' // Read Reg - reply
                Dim Data As String = ""
                ' here we need to handle "time out/data not ready" - return from the software
                ' meaning that a measument is not ready in the sensors. It is discarded for now
                For i As Integer = 3 To DataLen - 1
                    Data += Hex(DataBuff(i)).ToUpper + "h "
                Next
                lstLog.Items.Add("Reading ADDR: " + Hex(DataBuff(2)).ToUpper + "h. Data: " + Data)
            Case ControlMessages.PICVersion
                ' Reply layout: bootloader version in bytes 2-17, firmware version in 18-33,
                ' serial number in 34-49, all decoded with the system ANSI code page, so the
                ' buffer must hold at least 50 bytes.
                Dim FWVersion As String = System.Text.Encoding.Default.GetString(DataBuff, 18, 16)
                lstLog.Items.Add("Bootloader version: " + System.Text.Encoding.Default.GetString(DataBuff, 2, 16))
                lstLog.Items.Add("Firmware version   : " + FWVersion)
                lstLog.Items.Add("Serial Number       : " + System.Text.Encoding.Default.GetString(DataBuff, 34, 16))
                lstLog.Items.Add("Firmware Information:")
                ' Called before the sensor count is shown so that field reflects the decoded
                ' firmware.
                DetermineHardwareType(FWVersion)
                textSerialNumber(CurrentInstance).Text = System.Text.Encoding.Default.GetString(DataBuff, 34, 16)
                textBLVersion(CurrentInstance).Text = System.Text.Encoding.Default.GetString(DataBuff, 2, 16)
                textSWVersion(CurrentInstance).Text = FWVersion
                textNumOfsensors(CurrentInstance).Text = NumOfsensors(CurrentInstance).ToString
            Case ControlMessages.SensorsVersion ' Get the software version
                Dim FWVersion As String = ""
                For i As Integer = 2 To DataLen - 1
                    FWVersion += Hex(DataBuff(i)).ToUpper + "h "
                Next
                lstLog.Items.Add("Sensors software version: " + FWVersion)
            Case ControlMessages.ButtonPressed  ' Button Pushed
                If (DataBuff(2) = 1) Then
                    pnlSW1.BackColor = Color.Green
                    lstLog.Items.Add("Button Pressed.")
                Else
                    pnlSW1.BackColor = Color.Red
                    lstLog.Items.Add("Button Released.")
                End If
            Case ControlMessages.USB_EXCECUTE_REPORT_SENSOR_IS_FOUND  ' All sensors is working
                If (DataBuff(2) = NumOfSensorsMask(CurrentInstance)) Then
                    lstLog.Items.Add(NumOfsensors(CurrentInstance).ToString + " Sensors Detected.")
                Else
                    lstLog.Items.Add("Sensors " + ParseSensorsNumbers(DataBuff(2)) + " Wasn't Detected.")
                End If
            Case ControlMessages.USB_EXCECUTE_SET_DPI ' Set the DPI value
                If (DataBuff(2) = NumOfSensorsMask(CurrentInstance)) Then
                    lstLog.Items.Add("All sensors are at Maximum Resolution.")
                Else
                    lstLog.Items.Add("Sensors " + ParseSensorsNumbers(DataBuff(2)) + " are not at Maximum Resolution.")
                End If
            Case ControlMessages.USB_EXCECUTE_DOWNLOAD_SROM
                If (DataBuff(2) = NumOfSensorsMask(CurrentInstance)) Then
                    lstLog.Items.Add("All sensors are running from SROM.")
                Else
                    lstLog.Items.Add("Sensors " + ParseSensorsNumbers(DataBuff(2)) + " are not running from SROM.")
                End If
            Case ControlMessages.USB_EXCECUTE_ENABLE_LASERS_OUTPUT
                If (DataBuff(2) = NumOfSensorsMask(CurrentInstance)) Then
                    lstLog.Items.Add("All sensors Laser are Enabled.")
                Else
                    lstLog.Items.Add("Sensors " + ParseSensorsNumbers(DataBuff(2)) + " Laser are Disabled")
                End If
            Case Else
                lstLog.Items.Add("Error Packet: Error=" & DataBuff(1).ToString & ", Sensor=" & DataBuff(2).ToString)
        End Select
    End Sub

    ''' <summary>
    ''' Sends a control message to the device
    ''' </summary>
    ''' <param name="Instance">The instance of the device to send</param> 
    ''' <param name="Command">The command byte to send</param> 
    ''' <param name="Data">The rest of the command</param>
    ''' <remarks>The USB write end point size is 60</remarks>
    Private Sub SendControlMsg(ByVal Instance As Integer, ByVal Command As ControlMessages, ByVal Data() As Byte)
        Dim ReadCount As Integer = -1
        Dim LenData As Integer = &H2
        Dim Buffer() As Byte

        If (Not Data Is Nothing) Then LenData += Data.Length

        ReDim Buffer(LenData - 1)
        ' The packet is the type byte 49, the command byte, then the data; with no data it is 2
        ' bytes, with one LED number 3.
        Buffer(0) = 49 'PacketType.Command
        Buffer(1) = Command
        If (Not Data Is Nothing) Then Data.CopyTo(Buffer, 2)

        ' Now we send the data
        If mHidComm(Instance) Is Nothing Then
            MsgBox("Not connected to device " + (Instance + 1).ToString + ". Open the device first.", 0, "Error")
            Exit Sub
        End If

        ReadCount = mHidComm(Instance).Write(Buffer, Buffer.Length)
        ' -1 from Write is treated as a lost device and closes it.
        If (ReadCount = -1) Then
            lstLog.Items.Add("CloseDevice because of write ERR")
            CloseDevice(Instance)
            MsgBox("Error while sending message to device or invalid device (instanse " + Instance.ToString + ")", 0, "Error")
        Else
            ' A short write is reported but the device stays open.
            If (ReadCount <> Buffer.Length) Then
                MsgBox("Only " + ReadCount.ToString + " out of " + Buffer.Length.ToString + " transmited!", 0, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Send the control message to the current instance. 
    ''' </summary>
    ''' <param name="Command">The control message to send</param>
    ''' <param name="Data">The data to send with the command</param>
    ''' <remarks>The transmitted data size must be less or equal to 62 bytes</remarks>
    Private Sub SendControlMsg(ByVal Command As ControlMessages, ByVal Data() As Byte)
        SendControlMsg(CurrentInstance, Command, Data)
    End Sub

    ''' <summary>
    ''' Parse the flags to the sensors number that have problems
    ''' </summary>
    ''' <param name="Flags">The sensors with the error report</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ParseSensorsNumbers(ByVal Flags As Byte) As String
        ParseSensorsNumbers = ""
        ' Without this exit the loop bound would be -1, which the Byte counter cannot hold.
        If (NumOfsensors(CurrentInstance) = 0) Then
            Exit Function
        End If
        For i As Byte = 0 To (NumOfsensors(CurrentInstance) - 1)
            ' A clear bit marks a failing sensor and numbers are 1-based: with 6 sensors, flags 45
            ' (binary 101101) give " 2 5".
            If Not ((Flags And (1 << i)) > 0) Then
                ParseSensorsNumbers += " " + (i + 1).ToString
            End If
        Next
    End Function

    ''' <summary>
    ''' Convert a Hex string to a character
    ''' </summary>
    ''' <param name="HexValue">The string to convert</param>
    ''' <returns>The character</returns>
    ''' <remarks></remarks>
    Private Function HexToChr(ByVal HexValue As String) As Char
        ' "41" gives Chr(65), "A"; the input must be hex in the range 0-FF or CByte throws.
        HexToChr = Chr(CByte(("&H" + HexValue)))
    End Function

    ''' <summary>
    ''' Converts string to byte
    ''' </summary>
    ''' <param name="HexValue">The string to convert</param>
    ''' <returns>Byte in string format</returns>
    ''' <remarks></remarks>
    Private Function HexStToByte(ByVal HexValue As String) As Byte
        ' "FF" gives 255; values above FF throw OverflowException.
        HexStToByte = CByte("&H" + HexValue)
    End Function

    ''' <summary>
    ''' Turn On/Off the LEDs
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkLed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLed4.CheckedChanged, chkLed3.CheckedChanged, chkLed2.CheckedChanged, chkLed1.CheckedChanged, chkLed6.CheckedChanged, chkLed5.CheckedChanged
        ' The LED number is the last character of the checkbox name, so chkLed5 sends 5; names
        ' must end in one digit or CInt throws.
        Dim Button As Integer = CInt(Strings.Right(DirectCast(sender, Windows.Forms.CheckBox).Name, 1))

        If (DirectCast(sender, Windows.Forms.CheckBox).Checked = True) Then
            SendControlMsg(ControlMessages.LEDOn, New Byte() {Button})
        Else
            SendControlMsg(ControlMessages.LEDOff, New Byte() {Button})
        End If
    End Sub

    ''' <summary>
    ''' Tests the flash functionality (read and write)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TestFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestFlash.Click
        ' Val returns 0 for non-numeric text, so such input tests page 0.
        Dim page As Integer = CInt(Val(TB_FlashPage.Text))
        If page < 0 Or page > &HF Then
            MsgBox("Page should be a number between 0 to 15.", MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End If

        FlashWriteData(0) = CByte(page)

        Dim RndNum As New Random
        For i As Byte = 1 To 60
            ' Random.Next excludes its upper bound, so the bytes are 1 to 254.
            FlashWriteData(i) = RndNum.Next(1, 255)
        Next
        ' The whole FlashWriteData array is sent, page number first; the read request follows so
        ' the reply can be checked against it.
        SendControlMsg(ControlMessages.WriteFlash, FlashWriteData)
        SendControlMsg(ControlMessages.ReadFlash, New Byte() {CByte(page)})
    End Sub

    ''' <summary>
    ''' Callback function for a flash data incoming from the device
    ''' Compare the incoming data with the data that was written into the 
    ''' flash.
    ''' </summary>
    ''' <param name="DataBuff"></param>
    ''' <remarks></remarks>
    Private Sub FlashDataReceived(ByRef DataBuff() As Byte)
        ' The reply holds the page in byte 2 and the 60 data bytes in 3 to 62. It is compared with
        ' the last pattern written, so a newer test replaces the expected data.
        If (DataBuff(2) <> FlashWriteData(0)) Then
            lstLog.Items.Add("ERROR: Flash page is incorrect.")
            Exit Sub
        End If

        For i As Byte = 1 To 60
            If (FlashWriteData(i) <> DataBuff(2 + i)) Then
                lstLog.Items.Add("ERROR: Flash Verify failed.")
                Exit Sub
            End If
        Next

        lstLog.Items.Add("Flash Verified OK.")
    End Sub

    ''' <summary>
    ''' Changes the Out form Component from the Bootloader
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="comment"></param>
    ''' <remarks>These functions are used via events</remarks>
    Public Sub BLI_DataChanged(ByVal sender As Object, ByVal comment As String)
        lblDLProcess.Text = comment
        lstLog.Items.Add(comment)
    End Sub

    ''' <summary>
    ''' Changes the Out form Component from the Bootloader
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="percent"></param>
    ''' <remarks>
    ''' The function is used via events
    ''' </remarks>
    Public Sub BLI_WriteProccess(ByVal sender As Object, ByVal percent As Double)
        ' Int truncates, so 99.9 shows as 99; DoEvents lets the bar repaint during the download.
        ProgressBar1.Value = CInt(Int(percent))
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calculate the number of open devices
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function OpenDevicesCount() As Byte
        ' The result is 0, 1 or 2.
        Dim count As Byte = 0
        If (IsUSBOpen(0)) Then count += 1
        If (IsUSBOpen(1)) Then count += 1
        Return count
    End Function

End Class
