' Streaming and the log file, through Form1 and one stand-in board.
Public Class StreamingTests

    Private Shared Function Packets(ByVal F As USBDataLogger.Form1) As Integer
        Return CInt(F.TB_DataPacketsCounter0.Text)
    End Function

    ' Start / Stop: packets, error packets, lost packets, max packet interval, seconds and ms per
    ' packet. Rules: the first packet after Start (sequence 248) resyncs without a loss; a packet of
    ' the wrong size is refused (its number 250 then counts as lost); a gap across the wrap counts in
    ' full (252 expected, 4 received: 8 lost).
    <Fact>
    Public Sub StartStopCountsPackets()
        Using Boards As New BoardFolder()
            Dim P As String = Packet(&H30, 54)
            Dim F = Opened(Boards, {"lose 248", P, P, Packet(&H30, 20), P, "lose 8", P,
                Packet(&H35, 3, 1, 99, 2, 4)}.Concat(Enumerable.Repeat("lose 0", 20)).Concat(Enumerable.Repeat(P, 60)).ToArray())
            Try
                Click(F.btnStart)
                Dim Clock = Diagnostics.Stopwatch.StartNew()
                Assert.True(WaitFor(Function() Packets(F) >= 15))
                Click(F.btnStop)
                Dim Secs As Double = Clock.Elapsed.TotalSeconds
                Pump(150)
                Assert.Equal("1", F.TB_ErrorPacketsCounter0.Text)
                Assert.True(LogHas(F, "Packet received with wrong size - 20"))
                Assert.InRange(CInt(F.TB_PacketInterval1.Text), 150, 1000)   ' the 210 ms pause
                Assert.InRange(CDbl(F.TB_Time0.Text), Secs - 0.2, Secs + 0.2)
                Dim MsPerPacket As Double = CDbl(F.TB_Time0.Text) * 1000 / (Packets(F) + CInt(F.TB_ErrorPacketsCounter0.Text))
                Assert.InRange(CDbl(F.TB_Pps0.Text), MsPerPacket * 0.9, MsPerPacket * 1.1)
                Assert.Equal("9", F.TB_Lost0.Text)
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' Packets are decoded on the UI thread, not on the reader thread: while the test holds the UI
    ' thread the log list stays as it is, and it grows once messages are pumped.
    <Fact>
    Public Sub PacketsAreHandledOnTheUIThread()
        Using Boards As New BoardFolder()
            Dim F = Opened(Boards, Packet(&H30, 20))
            Try
                Click(F.btnStart)
                Assert.True(WaitLog(F, "Packet received with wrong size - 20"))
                Dim Lines As Integer = F.lstLog.Items.Count
                Threading.Thread.Sleep(300)
                Assert.Equal(Lines, F.lstLog.Items.Count)
                Assert.True(WaitFor(Function() F.lstLog.Items.Count > Lines))
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

    ' Raw packets go to log.out only while "Write data to Log File" is ticked; Clear Log and a
    ' double click on the list empty it.
    <Fact>
    Public Sub LogFileAndClearLog()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000001010100", 63, Packet(&H30, 54, 6, &H5A, 53, &H7E))
            Dim LogFile As String = Path.Combine(Application.StartupPath, "log.out")
            File.Delete(LogFile)
            Dim F = StartForm(1)
            Try
                F.chkWriteLog.Checked = False
                OpenInstance(F, 1)
                Click(F.btnStart)
                Assert.True(WaitFor(Function() Packets(F) >= 5))
                F.chkWriteLog.Checked = True
                Pump(200)
                Click(F.btnStop)
                Pump(100)
                Dim Counted As Integer = Packets(F)
                Click(F.btnClose)
                Assert.True(WaitLog(F, "Instance 1 Closed."))
                Dim Raw() As Byte = File.ReadAllBytes(LogFile)
                Assert.Equal(0, Raw.Length Mod 54)
                Assert.InRange(Raw.Length \ 54, 1, Counted - 5)
                For i As Integer = 0 To Raw.Length - 1 Step 54
                    Assert.Equal({&H30, &H5A, &H7E}, {Raw(i), Raw(i + 6), Raw(i + 53)}.Select(Function(b) CInt(b)))
                Next

                F.btnClearLog.PerformClick()
                Assert.Empty(F.lstLog.Items)
                F.lstLog.Items.Add("Instance 1 Closed.")
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.lstLog, {EventArgs.Empty})
                Assert.Empty(F.lstLog.Items)
            Finally
                CloseForm(F)
            End Try
        End Using
    End Sub

End Class
