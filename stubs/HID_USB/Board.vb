' Stand-in for the sensor board on the HID bus: it streams its samples and answers each command
' Form1 sends, in application mode and in the bootloader mode that the project defines. One small
' key=value file per attached board in the folder named by the environment variable HID_USB_BOARDS;
' the file's name is the board's UniqueID (names starting with '.' are not boards). Keys: VID, PID,
' Serial, Bootloader, Firmware, SensorMask, SROM, Samples, Key (paths relative to the folder).
' Deleting the file unplugs the board; putting it back plugs it in again with a fresh state. Every
' command is printed on the console with what the board did.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading

''' <summary>One open handle's end on the board: its own queue of what the board sends.</summary>
Friend Class BoardPort
    Friend ReadOnly Board As Board
    Friend ReadOnly Generation As Integer
    Private ReadOnly mQueue As New Queue(Of Byte())
    Private mClosed As Boolean
    Private Const MaxQueued As Integer = 512   ' an unread handle drops its oldest packets

    Friend Sub New(ByVal b As Board, ByVal generation As Integer)
        Board = b
        Me.Generation = generation
    End Sub

    Friend ReadOnly Property Valid() As Boolean
        Get
            Return Not mClosed AndAlso Board.IsOnBus(Generation)
        End Get
    End Property

    Friend Sub Put(ByVal packet() As Byte)
        SyncLock mQueue
            If mQueue.Count >= MaxQueued Then mQueue.Dequeue()
            mQueue.Enqueue(packet)
            Monitor.PulseAll(mQueue)
        End SyncLock
    End Sub

    Friend Sub Wake(Optional ByVal close As Boolean = False)
        SyncLock mQueue
            If close Then mClosed = True
            Monitor.PulseAll(mQueue)
        End SyncLock
    End Sub

    Friend Function Take(ByVal timeoutMs As Integer) As Byte()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            ' Checked outside the queue lock: the board never takes a port lock inside its own.
            Dim onBus As Boolean = Board.IsOnBus(Generation)
            SyncLock mQueue
                If mQueue.Count > 0 Then Return mQueue.Dequeue()
                If mClosed Then Throw New IOException("The handle is closed.")
                If Not onBus Then Throw New IOException("Board " & Board.UniqueID & " is gone.")
                Dim left As Long = timeoutMs - sw.ElapsedMilliseconds
                If left <= 0 Then Throw New TimeoutException("No packet from board " & Board.UniqueID & " within " & timeoutMs & " ms.")
                Monitor.Wait(mQueue, CInt(Math.Min(left, 50)))
            End SyncLock
        Loop
    End Function
End Class

''' <summary>The board file's keys.</summary>
Friend Class BoardInfo
    Friend VID, PID, SensorMask As Integer
    Friend Serial, BootloaderVersion, Firmware, SamplesPath, KeyPath As String
    Friend SROM() As Byte = New Byte() {}

    ''' <summary>Nothing when the file is not a board file (no VID and PID keys).</summary>
    Friend Shared Function Parse(ByVal path As String) As BoardInfo
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line As String In File.ReadAllLines(path)
            Dim eq As Integer = line.IndexOf("="c)
            If eq > 0 AndAlso Not line.TrimStart().StartsWith("#") Then d(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
        Next
        If Not d.ContainsKey("VID") OrElse Not d.ContainsKey("PID") Then Return Nothing
        Dim dir As String = IO.Path.GetDirectoryName(path)
        Dim get1 = Function(k As String) If(d.ContainsKey(k), d(k), "")
        Dim info As New BoardInfo With {
            .VID = ParseNumber(d("VID")), .PID = ParseNumber(d("PID")), .SensorMask = ParseNumber(get1("SensorMask")),
            .Serial = get1("Serial"), .BootloaderVersion = get1("Bootloader"), .Firmware = get1("Firmware"),
            .SROM = HexBytes(get1("SROM"), " "c)}
        If get1("Samples") <> "" Then info.SamplesPath = IO.Path.Combine(dir, get1("Samples"))
        If get1("Key") <> "" Then info.KeyPath = IO.Path.Combine(dir, get1("Key"))
        Return info
    End Function

    ''' <summary>Decimal, or hex with 0x or &amp;H.</summary>
    Friend Shared Function ParseNumber(ByVal s As String) As Integer
        s = s.Trim()
        If s = "" Then Return 0
        If s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) OrElse s.StartsWith("&H", StringComparison.OrdinalIgnoreCase) Then
            Return Convert.ToInt32(s.Substring(2), 16)
        End If
        Return Integer.Parse(s)
    End Function

    ''' <summary>"2A 03" or "2B,7E,..." to bytes; throws FormatException on anything else.</summary>
    Friend Shared Function HexBytes(ByVal s As String, ByVal ParamArray separators() As Char) As Byte()
        Dim parts() As String = s.Split(separators, StringSplitOptions.RemoveEmptyEntries)
        Dim result(parts.Length - 1) As Byte
        For i As Integer = 0 To parts.Length - 1
            Dim p As String = parts(i).Trim()
            If p.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then p = p.Substring(2)
            result(i) = Convert.ToByte(p, 16)
        Next
        Return result
    End Function
End Class

''' <summary>One attached board: its state, its command handling and its streaming thread.</summary>
Friend Class Board
    Friend Const OffBusMs As Integer = 1000     ' time off the bus after GoToBootLoader / a verified image
    Private Const PresenceCheckMs As Integer = 50
    Private Const StreamPeriodMs As Integer = 10

    ' The registry: at most one board object per UniqueID while its file is there. Lock order:
    ' Registry before a board's mLock, a board's mLock before nothing (ports are fed outside it).
    Private Shared ReadOnly Registry As New Dictionary(Of String, Board)(StringComparer.Ordinal)
    Private Shared ReadOnly Clock As Stopwatch = Stopwatch.StartNew()

    Friend ReadOnly UniqueID As String
    Private ReadOnly mPath As String
    Private ReadOnly mInfo As BoardInfo
    Private ReadOnly mLock As New Object()
    Private ReadOnly mPorts As New List(Of BoardPort)
    Private mGeneration As Integer            ' goes up each time the board leaves the bus
    Private mOnBus As Boolean = True
    Private mGone As Boolean
    Private mLastCheck As Long = -PresenceCheckMs

    ' Board state. Flash survives a reset; the rest starts afresh.
    Private mBootloader As Boolean
    Private mRegs(255) As Byte
    Private mI2C(3, 255) As Byte               ' sensors 1-3
    Private ReadOnly mFlash(15)() As Byte
    Private mLeds(6) As Boolean                ' LEDs 1-6
    Private mStreaming As Boolean
    Private mStreamToken As Integer
    Private mSeq As Integer
    Private mImage As MemoryStream             ' bootloader: the .mfw image received so far
    Private mNextBlock As Integer

    Private Sub New(ByVal uniqueID As String, ByVal path As String, ByVal info As BoardInfo)
        Me.UniqueID = uniqueID
        mPath = path
        mInfo = info
        For p As Integer = 0 To 15
            mFlash(p) = New Byte(59) {}
        Next
        Say("plugged in (" & info.Serial & ", firmware " & info.Firmware & ")")
    End Sub

    Private Sub Say(ByVal text As String)
        Console.WriteLine(UniqueID & ": " & text)
    End Sub

#Region "Attaching"

    Private Shared Function Folder() As String
        Dim dir As String = Environment.GetEnvironmentVariable("HID_USB_BOARDS")
        If String.IsNullOrEmpty(dir) OrElse Not Directory.Exists(dir) Then Return Nothing
        Return Path.GetFullPath(dir)
    End Function

    ''' <summary>The board file's keys; Nothing for other files.</summary>
    Private Shared Function LoadInfo(ByVal path As String) As BoardInfo
        If IO.Path.GetFileName(path).StartsWith(".") Then Return Nothing
        Try
            Dim fi As New FileInfo(path)
            If Not fi.Exists OrElse fi.Length > 4096 Then Return Nothing   ' samples files are no board files
            Return BoardInfo.Parse(path)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is UnauthorizedAccessException
            Console.WriteLine("HID_USB: board file " & path & " unreadable: " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>The board of that file, plugged in now if it was not (caller holds Registry).</summary>
    Private Shared Function Plug(ByVal path As String, ByVal info As BoardInfo) As Board
        Dim id As String = IO.Path.GetFileName(path)
        Dim b As Board = Nothing
        If Registry.TryGetValue(id, b) Then
            If b.mPath <> path Then b.Unplug("its board folder changed") Else b.CheckPresent(True)
            If Not b.mGone Then Return b
        End If
        b = New Board(id, path, info)
        Registry(id) = b
        Return b
    End Function

    ''' <summary>UniqueIDs of the boards on the bus with these ids, sorted.</summary>
    Friend Shared Function Attached(ByVal VID As Integer, ByVal PID As Integer) As List(Of String)
        Dim result As New List(Of String)
        SyncLock Registry
            Dim dir As String = Folder()
            For Each b As Board In New List(Of Board)(Registry.Values)
                If dir Is Nothing OrElse IO.Path.GetDirectoryName(b.mPath) <> dir Then b.Unplug("its board folder changed or is gone") Else b.CheckPresent(True)
            Next
            If dir IsNot Nothing Then
                For Each f As String In Directory.GetFiles(dir)
                    Dim info As BoardInfo = LoadInfo(f)
                    If info Is Nothing OrElse info.VID <> VID OrElse info.PID <> PID Then Continue For
                    Dim b As Board = Plug(f, info)
                    If b.OnBus Then result.Add(b.UniqueID)
                Next
            End If
        End SyncLock
        result.Sort(StringComparer.Ordinal)
        Return result
    End Function

    ''' <summary>The board with that UniqueID if its file is there, else Nothing.</summary>
    Friend Shared Function Find(ByVal uniqueID As String) As Board
        SyncLock Registry
            Dim dir As String = Folder()
            If dir Is Nothing OrElse uniqueID Is Nothing OrElse uniqueID.IndexOfAny(New Char() {"/"c, "\"c}) >= 0 Then Return Nothing
            Dim f As String = Path.Combine(dir, uniqueID)
            Dim info As BoardInfo = LoadInfo(f)
            If info Is Nothing Then Return Nothing
            Return Plug(f, info)
        End SyncLock
    End Function

    ''' <summary>Looks for the board file now and then (every call when forced); gone means unplugged.</summary>
    Private Sub CheckPresent(Optional ByVal force As Boolean = False)
        Dim now As Long = Clock.ElapsedMilliseconds
        If mGone OrElse (Not force AndAlso now - Interlocked.Read(mLastCheck) < PresenceCheckMs) Then Return
        Interlocked.Exchange(mLastCheck, now)
        If Not File.Exists(mPath) Then Unplug("board file gone")
    End Sub

    Private Sub Unplug(ByVal why As String)
        SyncLock mLock
            If mGone Then Return
            mGone = True
        End SyncLock
        Say("unplugged (" & why & ")")
        DropPorts()
        SyncLock Registry
            Dim b As Board = Nothing
            If Registry.TryGetValue(UniqueID, b) AndAlso b Is Me Then Registry.Remove(UniqueID)
        End SyncLock
    End Sub

    ''' <summary>Takes the board off the bus: every open handle goes invalid and streaming stops.</summary>
    Private Sub DropPorts()
        Dim ports() As BoardPort
        SyncLock mLock
            mOnBus = False
            mGeneration += 1
            mStreaming = False
            ports = mPorts.ToArray()
            mPorts.Clear()
        End SyncLock
        For Each p As BoardPort In ports
            p.Wake()
        Next
    End Sub

    Private ReadOnly Property OnBus() As Boolean
        Get
            SyncLock mLock
                Return mOnBus AndAlso Not mGone
            End SyncLock
        End Get
    End Property

    ''' <summary>Whether a handle opened in that generation is still valid.</summary>
    Friend Function IsOnBus(ByVal generation As Integer) As Boolean
        CheckPresent()
        SyncLock mLock
            Return mOnBus AndAlso Not mGone AndAlso generation = mGeneration
        End SyncLock
    End Function

    Friend Function Open() As BoardPort
        CheckPresent()
        SyncLock mLock
            If mGone OrElse Not mOnBus Then Return Nothing
            Dim p As New BoardPort(Me, mGeneration)
            mPorts.Add(p)
            Return p
        End SyncLock
    End Function

    Friend Sub Close(ByVal port As BoardPort)
        port.Wake(close:=True)
        SyncLock mLock
            If Not mPorts.Remove(port) Then Return
            If mPorts.Count = 0 AndAlso mStreaming Then
                mStreaming = False
                Say("last handle closed, streaming stopped")
            End If
        End SyncLock
    End Sub

    ''' <summary>Everything the board sends goes to each open handle's queue.</summary>
    Private Sub Send(ByVal packet() As Byte)
        Dim ports() As BoardPort
        SyncLock mLock
            ports = mPorts.ToArray()
        End SyncLock
        For Each p As BoardPort In ports
            p.Put(DirectCast(packet.Clone(), Byte()))
        Next
    End Sub

    ''' <summary>Leaves the bus (all handles go invalid) and comes back after OffBusMs in the given mode.</summary>
    Private Sub LeaveBus(ByVal toBootloader As Boolean)
        SyncLock mLock
            If mGone OrElse Not mOnBus Then Return
        End SyncLock
        Say("left the bus, back in " & OffBusMs & " ms in " & If(toBootloader, "bootloader", "application") & " mode")
        DropPorts()
        Dim t As New Thread(
            Sub()
                Thread.Sleep(OffBusMs)
                SyncLock mLock
                    If mGone Then Return
                    mBootloader = toBootloader
                    mRegs = New Byte(255) {}
                    mI2C = New Byte(3, 255) {}
                    mLeds = New Boolean(6) {}
                    mImage = Nothing
                    mNextBlock = 0
                    mOnBus = True
                End SyncLock
                Say("back on the bus in " & If(toBootloader, "bootloader", "application") & " mode")
            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

#End Region

#Region "Commands"

    ''' <summary>A packet written by a handle. False when the handle is no longer valid.</summary>
    Friend Function Receive(ByVal packet() As Byte, ByVal port As BoardPort) As Boolean
        If Not port.Valid Then Return False
        Dim replies As New List(Of Byte())
        Dim leave As Integer = 0   ' 1: leave the bus into the bootloader, 2: into the application
        SyncLock mLock
            If packet.Length < 2 OrElse packet(0) <> 49 Then
                Say("packet " & ToHex(packet) & " is no command, ignored")
            ElseIf mBootloader Then
                leave = BootloaderCommand(packet, replies)
            Else
                leave = ApplicationCommand(packet, replies)
            End If
        End SyncLock
        For Each r As Byte() In replies
            Send(r)
        Next
        If leave <> 0 Then LeaveBus(leave = 1)
        Return True
    End Function

    Private Function ApplicationCommand(ByVal p() As Byte, ByVal replies As List(Of Byte())) As Integer
        Dim cmd As Byte = p(1)
        Dim n As Integer = p.Length - 2   ' data bytes
        Select Case cmd
            Case 1 ' SoftwareUpdate
                replies.Add(New Byte() {&H35, 1, CByte(mInfo.SensorMask And 255)})
                Say("download sensors software: done by sensors mask " & mInfo.SensorMask)
            Case 2 ' WriteRegister addr, value
                If n < 2 Then Return TooShort(p)
                mRegs(p(2)) = p(3)
                Say("write register " & Hex2(p(2)) & " = " & Hex2(p(3)))
            Case 3 ' ReadRegister addr
                If n < 1 Then Return TooShort(p)
                replies.Add(New Byte() {&H35, 3, p(2), mRegs(p(2))})
                Say("read register " & Hex2(p(2)) & " -> " & Hex2(mRegs(p(2))))
            Case 4 ' StopData
                Say(If(mStreaming, "stop streaming", "stop streaming (was not streaming)"))
                mStreaming = False
            Case 5 ' StartData
                StartStreaming()
            Case 6 ' PICVersion
                Dim r As New List(Of Byte) From {&H35, 6}
                r.AddRange(Ascii16(mInfo.BootloaderVersion))
                r.AddRange(Ascii16(mInfo.Firmware))
                r.AddRange(Ascii16(mInfo.Serial))
                replies.Add(r.ToArray())
                Say("versions: bootloader '" & mInfo.BootloaderVersion & "', firmware '" & mInfo.Firmware & "', serial '" & mInfo.Serial & "'")
            Case 7 ' SensorsVersion
                Dim r As New List(Of Byte) From {&H35, 7}
                r.AddRange(mInfo.SROM)
                replies.Add(r.ToArray())
                Say("sensors SROM ids: " & ToHex(mInfo.SROM))
            Case 8, 9 ' LEDOn / LEDOff
                If n < 1 Then Return TooShort(p)
                If p(2) < 1 OrElse p(2) > 6 Then
                    Say("LED " & p(2) & " does not exist, ignored")
                Else
                    mLeds(p(2)) = (cmd = 8)
                    Say("LED " & p(2) & If(cmd = 8, " on", " off") & " (on: " & LedsOn() & ")")
                End If
            Case 17 ' WriteFlash page, 60 bytes
                If n < 61 Then Return TooShort(p)
                If p(2) > 15 Then
                    Say("write flash page " & p(2) & ": no such page, ignored")
                Else
                    Array.Copy(p, 3, mFlash(p(2)), 0, 60)
                    Say("write flash page " & p(2) & ": " & ToHex(mFlash(p(2)), 4) & " ...")
                End If
            Case 18 ' ReadFlash page
                If n < 1 Then Return TooShort(p)
                If p(2) > 15 Then
                    Say("read flash page " & p(2) & ": no such page, ignored")
                Else
                    Dim r(62) As Byte
                    r(0) = &H35 : r(1) = 18 : r(2) = p(2)
                    Array.Copy(mFlash(p(2)), 0, r, 3, 60)
                    replies.Add(r)
                    Say("read flash page " & p(2) & ": " & ToHex(mFlash(p(2)), 4) & " ...")
                End If
            Case 19 ' GoToBootLoader
                Say("go to bootloader")
                Return 1
            Case 20 ' InitSensors
                Dim m As Byte = CByte(mInfo.SensorMask And 255)
                For code As Byte = 10 To 13
                    replies.Add(New Byte() {&H35, code, m})
                Next
                Say("init sensors: found, at max DPI, on SROM, laser on: mask " & m)
            Case 21 ' ReadI2CRegister sensor, addr
                If n < 2 Then Return TooShort(p)
                If p(2) < 1 OrElse p(2) > 3 Then
                    Say("read I2C sensor " & p(2) & ": no such sensor, ignored")
                Else
                    replies.Add(New Byte() {&H35, 3, p(3), mI2C(p(2), p(3))})
                    Say("read I2C sensor " & p(2) & " register " & Hex2(p(3)) & " -> " & Hex2(mI2C(p(2), p(3))))
                End If
            Case 22 ' WriteI2CRegister sensor, addr, value
                If n < 3 Then Return TooShort(p)
                If p(2) < 1 OrElse p(2) > 3 Then
                    Say("write I2C sensor " & p(2) & ": no such sensor, ignored")
                Else
                    mI2C(p(2), p(3)) = p(4)
                    Say("write I2C sensor " & p(2) & " register " & Hex2(p(3)) & " = " & Hex2(p(4)))
                End If
            Case Else
                Say("unknown command " & cmd & " (" & ToHex(p) & "), ignored")
        End Select
        Return 0
    End Function

    Private Function TooShort(ByVal p() As Byte) As Integer
        Say("command " & p(1) & " too short (" & ToHex(p) & "), ignored")
        Return 0
    End Function

    ' Bootloader mode: {49,6} versions, {49,&H40,lo,hi,len,data} image block, {49,&H41,total(4, LE)} verify.
    Private Function BootloaderCommand(ByVal p() As Byte, ByVal replies As List(Of Byte())) As Integer
        Select Case p(1)
            Case 6
                Dim r As New List(Of Byte) From {&H36, 6}
                r.AddRange(Ascii16(mInfo.BootloaderVersion))
                replies.Add(r.ToArray())
                Say("bootloader: version '" & mInfo.BootloaderVersion & "'")
            Case &H40
                If p.Length < 5 Then Return TooShort(p)
                Dim block As Integer = p(2) Or (CInt(p(3)) << 8)
                Dim len As Integer = p(4)
                Dim stored As Boolean = False
                If len <= 60 AndAlso p.Length >= 5 + len AndAlso (block = 0 OrElse (mImage IsNot Nothing AndAlso block = mNextBlock)) Then
                    If block = 0 Then mImage = New MemoryStream()
                    mImage.Write(p, 5, len)
                    mNextBlock = block + 1
                    stored = True
                End If
                replies.Add(New Byte() {&H36, &H40, p(2), p(3), CByte(If(stored, 1, 0))})
                Say("bootloader: block " & block & ", " & len & " bytes: " &
                    If(stored, "stored (" & mImage.Length & " bytes so far)", "refused (expected block " & If(mImage Is Nothing, 0, mNextBlock) & ", at most 60 bytes)"))
            Case &H41
                If p.Length < 6 Then Return TooShort(p)
                Dim total As Long = p(2) Or (CLng(p(3)) << 8) Or (CLng(p(4)) << 16) Or (CLng(p(5)) << 24)
                Dim why As String = VerifyImage(total)
                replies.Add(New Byte() {&H36, &H41, CByte(If(why Is Nothing, 1, 0))})
                If why Is Nothing Then
                    Say("bootloader: verify " & total & " bytes: OK, starting the application")
                    Return 2
                End If
                Say("bootloader: verify " & total & " bytes: FAILED, " & why & "; staying in bootloader mode")
            Case Else
                Say("bootloader: command " & p(1) & " (" & ToHex(p) & ") ignored")
        End Select
        Return 0
    End Function

    ''' <summary>Nothing when the image is good, else why not.</summary>
    Private Function VerifyImage(ByVal total As Long) As String
        Dim img() As Byte = If(mImage Is Nothing, New Byte() {}, mImage.ToArray())
        If img.Length <> total Then Return "received " & img.Length & " bytes"
        If img.Length < 32 OrElse (img.Length - 16) Mod 16 <> 0 Then Return "not an IV and whole AES blocks"
        Dim key() As Byte
        Try
            key = BoardInfo.HexBytes(File.ReadAllText(mInfo.KeyPath), ","c, " "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab)
        Catch ex As Exception
            Return "no usable key file (" & ex.Message & ")"
        End Try
        If key.Length <> 16 Then Return "the key file holds " & key.Length & " bytes, not 16"
        Dim plain() As Byte
        Try
            Using aes As Aes = Aes.Create()
                aes.Mode = CipherMode.CBC
                aes.Padding = PaddingMode.PKCS7
                aes.Key = key
                Dim iv(15) As Byte
                Array.Copy(img, iv, 16)
                aes.IV = iv
                Using dec As ICryptoTransform = aes.CreateDecryptor()
                    plain = dec.TransformFinalBlock(img, 16, img.Length - 16)
                End Using
            End Using
        Catch ex As CryptographicException
            Return "decryption error (" & ex.Message & ")"
        End Try
        Return CheckIntelHex(Encoding.ASCII.GetString(plain))
    End Function

    ''' <summary>Nothing when every non-empty line is a good Intel HEX record and there is one.</summary>
    Friend Shared Function CheckIntelHex(ByVal text As String) As String
        Dim records As Integer = 0
        Dim lines() As String = text.Split(ControlChars.Lf)
        For i As Integer = 0 To lines.Length - 1
            Dim line As String = lines(i).Trim(" "c, ControlChars.Cr, ControlChars.Tab, ChrW(0), ChrW(26))
            If line = "" Then Continue For
            Dim where As String = "HEX line " & (i + 1)
            If line(0) <> ":"c OrElse line.Length < 11 OrElse (line.Length - 1) Mod 2 <> 0 Then Return where & " is no record"
            Dim bytes((line.Length - 1) \ 2 - 1) As Byte
            Dim sum As Integer = 0
            For j As Integer = 0 To bytes.Length - 1
                If Not Byte.TryParse(line.Substring(1 + 2 * j, 2), Globalization.NumberStyles.AllowHexSpecifier, Nothing, bytes(j)) Then Return where & " is not hex"
                sum += bytes(j)
            Next
            If bytes(0) <> bytes.Length - 5 Then Return where & ": byte count " & bytes(0) & " but " & (bytes.Length - 5) & " data bytes"
            If (sum And 255) <> 0 Then Return where & ": checksum wrong"
            records += 1
        Next
        If records = 0 Then Return "no HEX record"
        Return Nothing
    End Function

#End Region

#Region "Streaming"

    Private Class SampleLine
        Friend Packet() As Byte
        Friend Lose As Integer
    End Class

    Private Function LoadSamples() As List(Of SampleLine)
        Dim result As New List(Of SampleLine)
        If mInfo.SamplesPath Is Nothing OrElse Not File.Exists(mInfo.SamplesPath) Then
            Say("no samples file (" & mInfo.SamplesPath & "), nothing to stream")
            Return result
        End If
        Dim lines() As String = File.ReadAllLines(mInfo.SamplesPath)
        For i As Integer = 0 To lines.Length - 1
            Dim s As String = lines(i).Trim()
            If s = "" OrElse s.StartsWith("#") Then Continue For
            Try
                If s.StartsWith("lose", StringComparison.OrdinalIgnoreCase) Then
                    result.Add(New SampleLine With {.Lose = Integer.Parse(s.Substring(4).Trim())})
                Else
                    result.Add(New SampleLine With {.Packet = BoardInfo.HexBytes(s, " "c, ControlChars.Tab)})
                End If
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Say("samples line " & (i + 1) & " unreadable, skipped")
            End Try
        Next
        Return result
    End Function

    ' Caller holds mLock.
    Private Sub StartStreaming()
        If mStreaming Then
            Say("start streaming (already streaming)")
            Return
        End If
        Dim samples As List(Of SampleLine) = LoadSamples()
        mStreaming = True
        mStreamToken += 1
        mSeq = 0
        Dim token As Integer = mStreamToken
        Dim t As New Thread(Sub() StreamLoop(token, samples))
        t.IsBackground = True
        t.Name = UniqueID & " stream"
        t.Start()
        Say("start streaming: one packet every " & StreamPeriodMs & " ms from " & samples.Count & " sample lines")
    End Sub

    ''' <summary>One sample line each 10 ms, data packets numbered by the board, until stopped.</summary>
    Private Sub StreamLoop(ByVal token As Integer, ByVal samples As List(Of SampleLine))
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim due As Long = 0
        Dim index As Integer = 0
        Do
            due += StreamPeriodMs
            Dim wait As Long = due - sw.ElapsedMilliseconds
            If wait > 0 Then
                Thread.Sleep(CInt(wait))
            ElseIf wait < -100 Then
                due = sw.ElapsedMilliseconds   ' far behind: don't burst to catch up
            End If
            CheckPresent()
            Dim packet() As Byte = Nothing
            SyncLock mLock
                If Not mStreaming OrElse mStreamToken <> token Then Exit Do
                If samples.Count = 0 Then Continue Do
                Dim line As SampleLine = samples(index)
                index = (index + 1) Mod samples.Count
                If line.Packet Is Nothing Then
                    mSeq = (mSeq + line.Lose) And 255
                Else
                    packet = DirectCast(line.Packet.Clone(), Byte())
                    If packet.Length > 1 AndAlso (packet(0) = &H30 OrElse packet(0) = &H33 OrElse packet(0) = &H34) Then
                        packet(1) = CByte(mSeq)
                        mSeq = (mSeq + 1) And 255
                    End If
                End If
            End SyncLock
            If packet IsNot Nothing Then Send(packet)
        Loop
    End Sub

#End Region

#Region "Helpers"

    Private Shared Function Ascii16(ByVal s As String) As Byte()
        Dim b() As Byte = Encoding.ASCII.GetBytes((If(s, "") & New String(" "c, 16)).Substring(0, 16))
        Return b
    End Function

    Private Shared Function Hex2(ByVal b As Byte) As String
        Return b.ToString("X2")
    End Function

    Private Shared Function ToHex(ByVal b() As Byte, Optional ByVal max As Integer = 64) As String
        Dim parts As New List(Of String)
        For i As Integer = 0 To Math.Min(b.Length, max) - 1
            parts.Add(b(i).ToString("X2"))
        Next
        Return String.Join(" ", parts) & If(b.Length > max, " ...", "")
    End Function

    Private Function LedsOn() As String
        Dim lit As New List(Of String)
        For i As Integer = 1 To 6
            If mLeds(i) Then lit.Add(i.ToString())
        Next
        Return If(lit.Count = 0, "none", String.Join(" ", lit))
    End Function

#End Region

End Class
