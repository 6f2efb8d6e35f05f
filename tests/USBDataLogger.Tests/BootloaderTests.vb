Public Class BootloaderTests

    ' An Intel HEX file of one data record and the end record.
    Private Shared Function HexFile(ByVal Dir As String) As String
        Dim P As String = Path.Combine(Dir, "fw.hex")
        File.WriteAllText(P, ":10000000000102030405060708090A0B0C0D0E0F78" & vbCrLf & ":00000001FF" & vbCrLf)
        Return P
    End Function

    ' The program's key: Key.txt beside the program, in btnEncript_Click's form.
    Private Shared Function ProgramKey() As Byte()
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Key.txt")).Split(","c).Select(Function(S) Convert.ToByte(S.Trim(), 16)).ToArray()
    End Function

    Private Shared Function Count(ByVal F As USBDataLogger.Form1, ByVal Text As String) As Integer
        Return LogLines(F).Where(Function(i) i.Contains(Text)).Count()
    End Function

    ' EncryptHEX's .mfw lands beside the hex file; "Download FW" resets the board into its
    ' bootloader, reopens it, downloads with the progress bar, and the board comes back verified in
    ' application mode and is reopened.
    <Fact>
    Public Sub DownloadFirmwareThroughTheBootloader()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000002030700", 3)
            BootLoaderHID.BootLoaderIF.EncryptHEX(HexFile(Boards.Dir), "fw.mfw", ProgramKey())
            Dim Mfw As String = Path.Combine(Boards.Dir, "fw.mfw")
            Assert.True(File.Exists(Mfw))
            Dim F = StartForm(1)
            OpenInstance(F, 1)
            F.TextBoxEncFname.Text = Mfw
            F.btnBootLoader.PerformClick()
            Assert.True(WaitFor(Function() F.ProgressBar1.Value = 100, 8000), "progress " & F.ProgressBar1.Value)
            Assert.True(WaitLog(F, "Firmware verified OK."))
            Assert.True(WaitFor(Function() Count(F, "Instance 1 Opened.") = 2, 8000))
            Assert.Equal("Firmware verified OK.", F.lblDLProcess.Text)
            CloseForm(F)
        End Using
    End Sub

    ' A board in its bootloader is not given a missing file, and refuses a .mfw made with another key;
    ' it stays in its bootloader and is not reopened.
    <Fact>
    Public Sub BootloaderRefusesMissingFileAndOtherKey()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000002030700", 3)
            Dim OtherKey() As Byte = ProgramKey()
            OtherKey(0) = OtherKey(0) Xor &HFF
            BootLoaderHID.BootLoaderIF.EncryptHEX(HexFile(Boards.Dir), "other.mfw", OtherKey)
            Dim F = StartForm(1)
            OpenInstance(F, 1)
            F.btnBootLoader.PerformClick()
            Assert.True(WaitLog(F, "Firmware file is missing or empty", 8000))
            F.TextBoxEncFname.Text = Path.Combine(Boards.Dir, "other.mfw")
            Assert.True(WaitFor(Function() F.btnOpen.Enabled AndAlso F.CmbInst.Text = "1"))
            F.btnOpen.PerformClick()
            Assert.True(WaitLog(F, "Firmware verify failed."))
            Pump(2500)
            Assert.Equal(1, Count(F, "Instance 1 Opened."))
            CloseForm(F)
        End Using
    End Sub

End Class
