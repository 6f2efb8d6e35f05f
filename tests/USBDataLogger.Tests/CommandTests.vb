' The board commands of an opened board, as the user sees their answers.
Public Class CommandTests

    ''' <summary>Plugs in one board per "firmware/mask" (B1, B2), opens each and clicks Get SW Ver. on it.</summary>
    Private Function Identified(ByVal Boards As BoardFolder, ParamArray Specs() As String) As USBDataLogger.Form1
        For i As Integer = 0 To Specs.Length - 1
            Boards.Add("B" & (i + 1), Specs(i).Split("/"c)(0), CInt(Specs(i).Split("/"c)(1)))
        Next
        Dim F = StartForm(Specs.Length)
        For n As Integer = 1 To Specs.Length
            OpenInstance(F, n)
            F.btnGetPicVersion.PerformClick()
            Dim Version As Label = If(n = 1, F.LB_SW_Version0, F.LB_SW_Version1)
            Assert.True(WaitFor(Function() Version.Text <> ""), "no versions from B" & n)
        Next
        Return F
    End Function

    ' A sensor board (circuit 07) has 1 sensor whatever its model says; an
    ' unknown model shows no model and 6 sensors.
    <Fact>
    Public Sub GetVersionShowsDeviceInformation()
        Using Boards As New BoardFolder()
            Dim F = Identified(Boards, "0100000002070500/1", "0100000009010100/63")
            For Each Line As String In {"Bootloader version: BL 1.00", "Firmware version   : 0100000002070500", "Serial Number       : SN-B1",
                    "Device Model: AT100", "Circuit type: PCB-20-01-01-A", "Sensor Type: ADNS9500", "Unknown Device Model"}
                Assert.True(LogHas(F, Line), Line)
            Next
            Assert.Equal({"AT100", "PCB-20-01-01-A", "ADNS9500", "SN-B1", "BL 1.00", "0100000002070500", "1"},
                {F.LB_Model0.Text, F.LB_Board0.Text, F.LB_Sensors0.Text, F.LB_SerialNumber0.Text.Trim(), F.LB_BL_Version0.Text.Trim(),
                 F.LB_SW_Version0.Text, F.textNumOfSensors0.Text})
            Assert.Equal({"", "MBRD001_A", "6"}, {F.LB_Model1.Text, F.LB_Board1.Text, F.textNumOfSensors1.Text})
            CloseForm(F)
        End Using
    End Sub

    ' A partial mask (45 of an HT100's 63) names the sensors that failed.
    <Fact>
    Public Sub SensorsSoftwareDownloadReportsSensors()
        Using Boards As New BoardFolder()
            Dim F = Identified(Boards, "0100000001010100/63", "0100000001010100/45")
            F.btnSensorsSoftwareDownload.PerformClick()
            Assert.True(WaitLog(F, "Software download failed for sensors  2 5."))
            F.CmbInst.SelectedIndex = 0
            F.btnSensorsSoftwareDownload.PerformClick()
            Assert.True(WaitLog(F, "Software download completed for all 6 sensors."))
            CloseForm(F)
        End Using
    End Sub

    ' A value written to a register reads back.
    <Fact>
    Public Sub SensorsDataReadsBackWhatWasWritten()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards)
            F.textWriteAddr.Text = "1A"
            F.textWriteData.Text = "5C"
            F.btnWriteData.PerformClick()
            F.btnReadData.PerformClick()
            Assert.True(WaitLog(F, "Reading ADDR: 1Ah. Data: 5Ch"))
            CloseForm(F)
        End Using
    End Sub

    ' The board's SROM ids 2A 03.
    <Fact>
    Public Sub SromIdShowsSensorsSoftwareVersion()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards)
            F.btnGetSROMID.PerformClick()
            Assert.True(WaitLog(F, "Sensors software version: 2Ah 3h "))
            CloseForm(F)
        End Using
    End Sub

    ' Full mask and (second board) a partial mask naming the sensors that are not ready.
    <Fact>
    Public Sub InitSensorsReportsEachStep()
        Using Boards As New BoardFolder()
            Dim F = Identified(Boards, "0100000001010100/63", "0100000001010100/45")
            F.btInitSensors.PerformClick()
            For Each Line As String In {"Sensors  2 5 Wasn't Detected.", "Sensors  2 5 are not at Maximum Resolution.",
                    "Sensors  2 5 are not running from SROM.", "Sensors  2 5 Laser are Disabled"}
                Assert.True(WaitLog(F, Line), Line)
            Next
            F.CmbInst.SelectedIndex = 0
            F.btInitSensors.PerformClick()
            For Each Line As String In {"6 Sensors Detected.", "All sensors are at Maximum Resolution.",
                    "All sensors are running from SROM.", "All sensors Laser are Enabled."}
                Assert.True(WaitLog(F, Line), Line)
            Next
            CloseForm(F)
        End Using
    End Sub

    ' Each I2C sensor keeps its own value at the same address.
    <Fact>
    Public Sub I2cDataReadsBackPerSensor()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards)
            Dim Sensors = {F.rbAccelerometer, F.rbMagnetometer, F.rbDigitalGyro}
            Dim Values = {"11", "22", "33"}
            F.textWriteAddr.Text = "20"
            For i As Integer = 0 To 2
                Sensors(i).Checked = True
                F.textWriteData.Text = Values(i)
                F.btnWriteI2cReg.PerformClick()
            Next
            For i As Integer = 0 To 2
                Sensors(i).Checked = True
                F.btnClearLog.PerformClick()
                F.btnReadI2cReg.PerformClick()
                Assert.True(WaitLog(F, "Reading ADDR: 20h. Data: " & Values(i) & "h"), Sensors(i).Name)
            Next
            CloseForm(F)
        End Using
    End Sub

    ' Each box turns its own LED on and off (the board reports the LEDs lit on the console).
    <Fact>
    Public Sub LedBoxesSwitchTheirLeds()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards)
            Dim Boxes = {F.chkLed1, F.chkLed2, F.chkLed3, F.chkLed4, F.chkLed5, F.chkLed6}
            Dim Saved As TextWriter = Console.Out
            Dim Board As New StringWriter()
            Console.SetOut(Board)
            Try
                For Each Box In Boxes : Box.Checked = True : Next
                For Each Box In Boxes : Box.Checked = False : Next
            Finally
                Console.SetOut(Saved)
            End Try
            For i As Integer = 1 To 6
                Assert.Contains("LED " & i & " on (on: " & String.Join(" ", Enumerable.Range(1, i)) & ")", Board.ToString())
                Assert.Contains("LED " & i & " off (on: " & If(i = 6, "none", String.Join(" ", Enumerable.Range(i + 1, 6 - i))) & ")", Board.ToString())
            Next
            CloseForm(F)
        End Using
    End Sub

    ' The page written reads back OK; a flash packet then streamed by the board
    ' with the same page but other data, or with another page, fails the verify.
    <Fact>
    Public Sub FlashTestVerifiesPage()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards, Packet(&H35, 63, 1, 18, 2, 3), Packet(&H35, 63, 1, 18, 2, 4))
            F.TB_FlashPage.Text = "3"
            F.btnTestFlash.PerformClick()
            Assert.True(WaitLog(F, "Flash Verified OK."))
            Assert.False(LogHas(F, "ERROR"))
            F.btnStart.PerformClick()
            Assert.True(WaitLog(F, "ERROR: Flash Verify failed."))
            Assert.True(WaitLog(F, "ERROR: Flash page is incorrect."))
            F.btnStop.PerformClick()
            CloseForm(F)
        End Using
    End Sub

End Class
