' What the display shows from the board's stream. Each test opens one board, asks for its
' versions (so the model and sensor set are known), starts streaming and waits for the DisplayTimer.
Public Class DisplayTests

    ' Open, "Get SW Ver. and HW Serial Num", Start: the board streams Samples while Body runs; the form is
    ' closed after it, failed or not.
    Private Sub Stream(ByVal Firmware As String, ByVal Samples() As String, ByVal Body As Action(Of USBDataLogger.Form1, BoardFolder))
        Using Boards As New BoardFolder()
            Boards.Add("B", Firmware, 3, Samples)
            Dim F = StartForm(1)
            Try
                OpenInstance(F, 1)
                F.btnGetPicVersion.PerformClick()
                Assert.True(WaitLog(F, "Sensor Type:"))
                F.btnStart.PerformClick()
                Body(F, Boards)
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' Stop, give the board new samples, Start again.
    Private Sub Restream(ByVal F As USBDataLogger.Form1, ByVal Boards As BoardFolder, ParamArray Samples() As String)
        F.btnStop.PerformClick()
        File.WriteAllLines(Path.Combine(Boards.Dir, "B.samples"), Samples)
        F.btnStart.PerformClick()
    End Sub

    Private Function Texts(ParamArray C() As Control) As String
        Return String.Join(" ", C.Select(Function(x) x.Text))
    End Function

    ' After Stop: Y1 is the running sum, PerPacket for each data packet counted.
    Private Sub AssertRunningSum(ByVal F As USBDataLogger.Form1, ByVal PerPacket As Integer)
        Dim N = Function() CInt(F.TB_DataPacketsCounter0.Text)
        Assert.True(WaitFor(Function() N() > 2))
        F.btnStop.PerformClick()
        Assert.True(WaitFor(Function() N() > 2 AndAlso F.LB_SensorData_Y1.Text = (PerPacket * N()).ToString("00000")),
                    "Y1 " & F.LB_SensorData_Y1.Text & " after " & N() & " packets of " & PerPacket)
    End Sub

    ' The &H30 byte layout per model (HT100 DY1 6 SH1 12; AT100 DY1 signed low 6 high 8,
    ' SH1 10; TBD DY1 8 SH1 14); a shutter of 255 shows "Disabled".
    <Fact>
    Public Sub OpticalDataPerModelLayout()
        Dim Cases = {
            New With {.Fw = "0100000001010100", .P = Packet(&H30, 54, 6, 7, 12, 33), .Dy = 7, .Show = "00007 00033"},
            New With {.Fw = "0100000002010100", .P = Packet(&H30, 54, 6, &HD4, 8, &HFE, 10, 44), .Dy = -300, .Show = "-00300 00044"},
            New With {.Fw = "0100000000010100", .P = Packet(&H30, 54, 8, 9, 14, 55), .Dy = 9, .Show = "00009 00055"},
            New With {.Fw = "0100000001010100", .P = Packet(&H30, 54, 6, 7, 12, 255), .Dy = 0, .Show = "Disabled Disabled"}}
        For Each C In Cases
            Stream(C.Fw, {C.P},
                Sub(F, Boards)
                    Assert.True(WaitFor(Function() Texts(F.LB_SensorData_DY1, F.LB_SensorData_SH1) = C.Show),
                                C.Fw & ": " & Texts(F.LB_SensorData_DY1, F.LB_SensorData_SH1))
                    If C.Dy = 0 Then Assert.Equal("Disabled", F.LB_SensorData_Y1.Text) Else AssertRunningSum(F, C.Dy)
                End Sub)
        Next
    End Sub

    ' From &H34 (AT100): Delta Y1 and Shutter1 of the first of the eight samples, Y1 the sum of all eight.
    <Fact>
    Public Sub OpticalDataFrom9DofPackets()
        Stream("0100000002010100", {Packet(&H34, 50, 6, &HFD, 7, &HFF, 8, 20, 9, 1, 12, 2, 15, 3, 18, 4, 21, 5, 24, 6, 27, 7)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Texts(F.LB_SensorData_DY1, F.LB_SensorData_SH1) = "-00003 00020"),
                            Texts(F.LB_SensorData_DY1, F.LB_SensorData_SH1))
                AssertRunningSum(F, -3 + 1 + 2 + 3 + 4 + 5 + 6 + 7)
            End Sub)
    End Sub

    ' Load cells from &H33 (ADC0 6-7, ADC1 12-13 little endian) of a sensor set 08 board; bars 0-200 px.
    <Fact>
    Public Sub LoadCells()
        Stream("0100000002010800", {Packet(&H33, 24, 6, 0, 7, 2, 12, &HFF, 13, 3)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Texts(F.TB_AN0, F.TB_AN1) = "512 1023"), Texts(F.TB_AN0, F.TB_AN1))
                Assert.Equal(100, F.AN0Panel.Width)
                Assert.Equal(200, F.AN1Panel.Width)
            End Sub)
    End Sub

    ' Accelerometer from &H34 (38-43 little endian, 16384 counts = 1 g): values, bars, SUM, 3D view,
    ' min/max held across new values, Clr.
    <Fact>
    Public Sub Accelerometer()
        Stream("0100000002010700", {Packet(&H34, 50, 39, &H40, 41, &HE0, 43, &H10)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Texts(F.LB_X, F.LB_Y, F.LB_Z) = "1.000 -0.500 0.250"), Texts(F.LB_X, F.LB_Y, F.LB_Z))
                Assert.Equal(Color.Red, F.LB_Y.ForeColor)
                Assert.Equal({32768, -16384, 8192}, {F.TB_X.Value, F.TB_Y.Value, F.TB_Z.Value})
                Assert.Equal("1.146 (1.146)", F.LB_SumG.Text)
                ' The torus turns with the board: view X, Y, Z = -X, Z, Y (raw counts).
                Assert.InRange(F.CsglView1.m_XAxis, -16384.0F, -16383.0F)
                Assert.InRange(F.CsglView1.m_YAxis, 4096.0F, 4097.0F)
                Assert.InRange(F.CsglView1.m_ZAxis, -8192.0F, -8191.0F)

                Restream(F, Boards, Packet(&H34, 50, 39, &HF0, 43, &H20))   ' X -0.25, Y 0, Z 0.5
                Assert.True(WaitFor(Function() Texts(F.LB_X, F.LB_Y, F.LB_Z) = "-0.250 0.000 0.500"), Texts(F.LB_X, F.LB_Y, F.LB_Z))
                Assert.Equal("1.000 0.000 0.500 -0.250 -0.500 0.000", Texts(F.LB_MaxX, F.LB_MaxY, F.LB_MaxZ, F.LB_MinX, F.LB_MinY, F.LB_MinZ))
                Assert.Equal("0.559 (1.146)", F.LB_SumG.Text)

                F.Btn_ClrStat.PerformClick()
                Assert.True(WaitFor(Function() F.LB_SumG.Text = "0.559 (0.559)"), F.LB_SumG.Text)
                Assert.Equal("0.000 0.000 0.500 -0.250 0.000 0.000", Texts(F.LB_MaxX, F.LB_MaxY, F.LB_MaxZ, F.LB_MinX, F.LB_MinY, F.LB_MinZ))
            End Sub)
    End Sub

    ' Magnetometer from &H34 (44-49 high byte first, 0.0009478673 gauss/count): values, bars, SUM, min/max, Clr.
    <Fact>
    Public Sub Magnetometer()
        ' X 1055, Y -1582, Z 528 counts
        Stream("0100000002010700", {Packet(&H34, 50, 44, 4, 45, &H1F, 46, &HF9, 47, &HD2, 48, 2, 49, &H10)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Texts(F.LB_MAG_X, F.LB_MAG_Y, F.LB_MAG_Z) = "1.000 -1.500 0.500"), Texts(F.LB_MAG_X, F.LB_MAG_Y, F.LB_MAG_Z))
                Assert.Equal({16384, -24568, 8200}, {F.TB_MAG_X.Value, F.TB_MAG_Y.Value, F.TB_MAG_Z.Value})
                Assert.Equal("1.871", F.LB_SumMAG.Text)

                Restream(F, Boards, Packet(&H34, 50, 44, &HFD, 45, &HF0))   ' X -528
                Assert.True(WaitFor(Function() F.LB_MAG_X.Text = "-0.500"), F.LB_MAG_X.Text)
                Assert.Equal("1.000 0.000 0.500 -0.500 -1.500 0.000", Texts(F.LB_MAG_MaxX, F.LB_MAG_MaxY, F.LB_MAG_MaxZ, F.LB_MAG_MinX, F.LB_MAG_MinY, F.LB_MAG_MinZ))

                F.BtnMagClrStat.PerformClick()
                Assert.True(WaitFor(Function() F.LB_MAG_MaxX.Text = "0.000"), F.LB_MAG_MaxX.Text)
                Assert.Equal("0.000 0.000 0.000 -0.500 0.000 0.000", Texts(F.LB_MAG_MaxX, F.LB_MAG_MaxY, F.LB_MAG_MaxZ, F.LB_MAG_MinX, F.LB_MAG_MinY, F.LB_MAG_MinZ))
            End Sub)
    End Sub

    ' Analog gyro from &H33 of a sensor set 06 board (unsigned 0-1023 counts, 3300 mV, 1500 mV = 0 rad/s).
    ' The same &H33 packet also carries accelerometer X (12-13) and magnetometer X (18-19), little endian.
    <Fact>
    Public Sub AnalogGyro()
        Stream("0100000002030600", {Packet(&H33, 24, 6, &H6C, 7, 2, 8, &H36, 9, 1, 10, &HD1, 11, 1, 13, &H40, 18, &H1F, 19, 4)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Texts(F.LB_GYRO_V_X, F.LB_GYRO_V_Y, F.LB_GYRO_V_Z) = "2000 1000 1500"), Texts(F.LB_GYRO_V_X, F.LB_GYRO_V_Y, F.LB_GYRO_V_Z))
                Assert.Equal("2.727 -2.727 0.000", Texts(F.LB_GYRO_X, F.LB_GYRO_Y, F.LB_GYRO_Z))
                ' accelerometer and magnetometer of the analog board
                Assert.Equal("1.000 1.000", Texts(F.LB_X, F.LB_MAG_X))
            End Sub)
    End Sub

    ' Digital gyro from &H34 of a sensor set 07 board (32-37 little endian signed, 10000 counts = 1.527 rad/s),
    ' Temp 30, Status 31; bars, min/max held across new values, Clr.
    <Fact>
    Public Sub DigitalGyro()
        Stream("0100000002010700", {Packet(&H34, 50, 30, 25, 31, 7, 32, &H10, 33, &H27, 34, &HF0, 35, &HD8)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Texts(F.LB_GYRO_X, F.LB_GYRO_Y, F.LB_GYRO_Z) = "1.527 -1.527 0.000"), Texts(F.LB_GYRO_X, F.LB_GYRO_Y, F.LB_GYRO_Z))
                Assert.Equal("25 7", Texts(F.TBTemp, F.TBStatus))
                Assert.Equal({25021, -25021, 0}, {F.TB_GYRO_X.Value, F.TB_GYRO_Y.Value, F.TB_GYRO_Z.Value})

                Restream(F, Boards, Packet(&H34, 50, 36, &HF0, 37, &HD8))   ' Z -10000
                Assert.True(WaitFor(Function() Texts(F.LB_GYRO_X, F.LB_GYRO_Z) = "0.000 -1.527"), Texts(F.LB_GYRO_X, F.LB_GYRO_Z))
                Assert.Equal("1.527 0.000 0.000 0.000 -1.527 -1.527", Texts(F.LB_GYRO_MaxX, F.LB_GYRO_MaxY, F.LB_GYRO_MaxZ, F.LB_GYRO_MinX, F.LB_GYRO_MinY, F.LB_GYRO_MinZ))

                F.BtnGyroClrStat.PerformClick()
                Assert.True(WaitFor(Function() F.LB_GYRO_MaxX.Text = "0.000"), F.LB_GYRO_MaxX.Text)
                Assert.Equal("0.000 0.000 0.000 0.000 0.000 -1.527", Texts(F.LB_GYRO_MaxX, F.LB_GYRO_MaxY, F.LB_GYRO_MaxZ, F.LB_GYRO_MinX, F.LB_GYRO_MinY, F.LB_GYRO_MinZ))
            End Sub)
    End Sub

    ' LED Fault / Overflow / Other Error boxes from bytes 3, 4, 5 of &H30 and of &H34 packets, bit 0 on the
    ' first box, bit 7 not shown.
    <Fact>
    Public Sub ErrorFlags()
        Dim Boxes = Function(F As USBDataLogger.Form1) String.Concat({3, 2, 1}.SelectMany(Function(g) Enumerable.Range(0, 7).Select(
            Function(i) If(DirectCast(F.Controls.Find("CheckBox" & g & i, True)(0), CheckBox).Checked, "1", "0"))))
        Stream("0100000002010700", {Packet(&H30, 54, 3, &H81, 4, &H40, 5, 5), Packet(&H34, 50, 3, 2, 4, 1, 5, &H60)},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() Boxes(F) = "1000000" & "0000001" & "1010000"), "&H30: " & Boxes(F))
                Assert.True(WaitFor(Function() Boxes(F) = "0100000" & "1000000" & "0000011"), "&H34: " & Boxes(F))
            End Sub)
    End Sub

    ' The board's button event: pressed turns the sw1 panel green, released red.
    <Fact>
    Public Sub BoardButton()
        Stream("0100000002010100", {"35 17 01"},
            Sub(F, Boards)
                Assert.True(WaitFor(Function() F.pnlSW1.BackColor = Color.Green AndAlso LogHas(F, "Button Pressed.")))
                Assert.False(LogHas(F, "Button Released."))
                Restream(F, Boards, "35 17 00")
                Assert.True(WaitFor(Function() F.pnlSW1.BackColor = Color.Red AndAlso LogHas(F, "Button Released.")))
            End Sub)
    End Sub

    ' Other &H35 packets are error reports, logged and counted (data packets are not).
    <Fact>
    Public Sub ErrorPacketsFromBoard()
        Stream("0100000002010100", {"35 40 02", Packet(&H30, 54)},
            Sub(F, Boards)
                Assert.True(WaitLog(F, "Error Packet: Error=64, Sensor=2"))
                Dim Err = Function() CInt(F.TB_ErrorPacketsCounter0.Text), Data = Function() CInt(F.TB_DataPacketsCounter0.Text)
                Assert.True(WaitFor(Function() Data() > 4))
                F.btnStop.PerformClick()
                Assert.True(WaitFor(Function() Err() > 0 AndAlso Math.Abs(Err() - Data()) <= 1), Err() & " errors, " & Data() & " data")
            End Sub)
    End Sub

End Class
