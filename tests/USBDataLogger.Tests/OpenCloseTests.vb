' Opening, closing, unplugging and two boards, through Form1 and the stand-in boards.
Public Class OpenCloseTests

    Private Shared Function Streams(ByVal F As USBDataLogger.Form1, ByVal Counter As TextBox) As Boolean
        Return WaitFor(Function() CInt(Counter.Text) > 0)
    End Function

    Private Shared Function LastLine(ByVal F As USBDataLogger.Form1, ByVal Text As String) As Integer
        Return LogLines(F).FindLastIndex(Function(s) s.Contains(Text))
    End Function

    ' Instance 1 opens (logged), streams while open, its Device 1 Information is filled by
    ' "Get SW Ver." and cleared when it is closed (logged).
    <Fact>
    Public Sub OpenStreamCloseClearsDeviceInfo()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards, Packet(&H30, 54))
            Try
                Click(F.btnStart)
                Assert.True(Streams(F, F.TB_DataPacketsCounter0))
                Click(F.btnGetPicVersion)
                Dim Info = {F.LB_Model0, F.LB_Board0, F.LB_Sensors0, F.LB_SerialNumber0, F.LB_BL_Version0, F.LB_SW_Version0, F.textNumOfSensors0}
                Assert.True(WaitFor(Function() Info.All(Function(L) L.Text <> "")))
                Assert.Equal({"HT100", "MBRD001_A", "ADNS6010", "SN-B1", "BL 1.00", "0100000001010100", "6"}, Info.Select(Function(L) L.Text.Trim()))
                Click(F.btnClose)
                Assert.True(WaitLog(F, "Instance 1 Closed."))
                Assert.True(WaitFor(Function() Info.All(Function(L) L.Text = "")), String.Join("|", Info.Select(Function(L) L.Text)))
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' A board unplugged while open is closed, and reopened (and streams) when it is back.
    <Fact>
    Public Sub UnpluggedBoardIsClosedAndReopened()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards, Packet(&H30, 54))
            Try
                Boards.Unplug("B1")
                Assert.True(WaitLog(F, "Instance 1 Closed."))
                Assert.True(WaitFor(Function() F.lblDeviceCount.Text = "0"))
                Boards.PlugBack("B1")
                Assert.True(WaitLog(F, "Reopening device 1"))
                Assert.True(WaitFor(Function() LastLine(F, "Instance 1 Opened.") > LastLine(F, "Reopening device 1")))
                Click(F.btnStart)
                Assert.True(Streams(F, F.TB_DataPacketsCounter0))
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' With two boards: while instance 2 is chosen and streaming, board 1 is unplugged and reopened
    ' into slot 1; the reopen speaks to board 1 only, so board 2 goes on streaming.
    <Fact>
    Public Sub ReopenedBoardLeavesOtherStreaming()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000001010100", 63, Packet(&H30, 54))
            Boards.Add("B2", "0100000001010100", 63, Packet(&H30, 54))
            Dim F = StartForm(2)
            Try
                OpenInstance(F, 1)
                OpenInstance(F, 2)
                Click(F.btnStart)
                Assert.True(Streams(F, F.TB_DataPacketsCounter1))
                Boards.Unplug("B1")
                Assert.True(WaitLog(F, "Instance 1 Closed."))
                Boards.PlugBack("B1")
                Assert.True(WaitLog(F, "Reopening device 1"))
                Assert.True(WaitFor(Function() LastLine(F, "Instance 1 Opened.") > LastLine(F, "Reopening device 1")))
                Dim Before As Long = CLng(F.TB_DataPacketsCounter1.Text)
                Assert.True(WaitFor(Function() CLng(F.TB_DataPacketsCounter1.Text) > Before + 10))
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' Bug Test with exactly one board, not opened by the program, shows nothing and returns.
    <Fact>
    Public Sub BugTestPassesSilently()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000001010100", 63, Packet(&H30, 54))
            Dim F = StartForm(1)
            Dim Dialogs As New List(Of String)
            Dim Guard As New Timer With {.Interval = 100}   ' closes any dialog so the test cannot hang
            AddHandler Guard.Tick, Sub()
                                       For Each D In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot F).ToList()
                                           Dialogs.Add(D.GetType().Name & " " & D.Text)
                                           D.Close()
                                       Next
                                   End Sub
            Try
                Guard.Start()
                Dim Lines As Integer = F.lstLog.Items.Count
                F.btnBugTest.PerformClick()
                Pump(150)
                Assert.Empty(Dialogs)
                Assert.Equal(Lines, F.lstLog.Items.Count)
            Finally
                Guard.Dispose()
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' Two boards open at once; the instance list decides whose samples feed the displays.
    <Fact>
    Public Sub InstanceListChoosesDisplayedBoard()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000001010100", 63, Packet(&H30, 54, 6, 11))
            Boards.Add("B2", "0100000001010100", 63, Packet(&H30, 54, 6, 22))
            Dim F = StartForm(2)
            Try
                For Each N In {1, 2}
                    OpenInstance(F, N)
                    Click(F.btnGetPicVersion)
                    Assert.True(WaitFor(Function() {F.LB_Model0, F.LB_Model1}(N - 1).Text = "HT100"))
                    Click(F.btnStart)
                Next
                Assert.True(Streams(F, F.TB_DataPacketsCounter0) And Streams(F, F.TB_DataPacketsCounter1))
                For Each N In {1, 2, 1}
                    F.CmbInst.SelectedIndex = N - 1
                    Dim Shown As String = (11 * N).ToString("00000")
                    Assert.True(WaitFor(Function() F.LB_SensorData_DY1.Text = Shown), F.LB_SensorData_DY1.Text)
                    For i As Integer = 1 To 6   ' and stays so over several display ticks
                        Pump(50)
                        Assert.Equal(Shown, F.LB_SensorData_DY1.Text)
                    Next
                Next
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' Closing the window closes the open board (logged) without hanging on its reader thread,
    ' and the board stops streaming.
    <Fact>
    Public Sub ClosingWindowClosesBoard()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards, Packet(&H30, 54))
            Dim Watch As HID_USB.USBDevice = Nothing   ' a second handle that sees what the board sends
            Try
                Click(F.btnStart)
                Assert.True(Streams(F, F.TB_DataPacketsCounter0))
                Watch = New HID_USB.USBDevice("B1")
                Dim Buf(63) As Byte
                Dim Clock = Diagnostics.Stopwatch.StartNew()
                F.Close()
                Assert.InRange(Clock.ElapsedMilliseconds, 0, 2000)
                Assert.True(LogHas(F, "Instance 1 Closed."))
                Dim Quiet As Boolean = False
                For i As Integer = 1 To 1000
                    Try
                        Watch.Read(Buf, 0, 100)
                    Catch ex As TimeoutException
                        Quiet = True
                        Exit For
                    End Try
                Next
                Assert.True(Quiet, "the board still streams")
            Finally
                If Watch IsNot Nothing Then Watch.Dispose()
                CloseForm(F)
            End Try
        End Using
    End Sub

End Class
