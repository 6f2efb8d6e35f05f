' Tests of src/Utilities (module Utilities.Utils).
' OpenDbConnection needs an OLE DB provider, which Mono lacks: not tested.
' Run with MONO_IOMAP=all so that OpenLog's "\log.out" path maps to '/'.
Public Class UtilsTests

    ''' <summary>
    ''' Code page 1252 maps each byte to one character and back, so the Dos2WinHeb test can state
    ''' its input and expected output as raw bytes.
    ''' </summary>
    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

    <Fact>
    Public Sub PacksBytesAndNumbers()
        ' NumToArray: big-endian, higher bytes dropped, StartIndex moved past them.
        Dim a(5) As Byte, idx As Integer = 1
        ' With length 2 only the low bytes 01 02 of &H30102 are written, at indices 1 and 2; the
        ' 03 is dropped and idx moves from 1 to 3.
        Utils.NumToArray(&H30102, a, idx, 2)
        Assert.Equal(New Byte() {0, 1, 2, 0, 0, 0}, a)
        Assert.Equal(3, idx)
        ' Reads the same two bytes big-endian: 1*256 + 2 = 258; a length of 0 gives 0.
        Assert.Equal(258.0, Utils.ArrayToNum(a, 1, 2))
        Assert.Equal(0.0, Utils.ArrayToNum(a, 1, 0))

        ' StrToArray: pads with zeros up to StrLen; a longer string is written in full.
        Dim s(7) As Byte
        idx = 0
        Utils.StrToArray("AB", s, idx, 4)
        Assert.Equal(4, idx)
        ' "CDE" is longer than StrLen 2, so it is written in full from index 4, idx ends at 7 and
        ' the last byte stays zero.
        Utils.StrToArray("CDE", s, idx, 2)
        Assert.Equal(7, idx)
        Assert.Equal(New Byte() {65, 66, 0, 0, 67, 68, 69, 0}, s)

        Assert.Equal(CByte(&H12), Utils.Int2Byte_h(&H1234))
        Assert.Equal(CByte(&H34), Utils.Int2Byte_l(&H1234))
        Dim d(3) As Byte
        idx = 0
        Utils.DateToArray(New Date(2021, 11, 30), d, idx)
        ' Day, month, then the year big-endian: 7*256 + 229 = 2021.
        Assert.Equal(New Byte() {30, 11, 7, 229}, d)
        Assert.Equal(4, idx)
        ' Both cases read as the value times 100, truncated to a Long.
        Assert.Equal(1234556L, Utils.SingleToLong(12345.56F))
        Assert.Equal(53L, Utils.SingleToLong(0.53F))
        ' é becomes the two UTF-8 bytes C3 A9.
        Assert.Equal(New Byte() {65, &HC3, &HA9}, Utils.StrToByteArray("Aé"))
    End Sub

    <Fact>
    Public Sub LogFileIsOverwrittenAndWritten()
        Dim dir = Path.Combine(Path.GetTempPath(), "UtilsTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim logFile = Path.Combine(dir, "log.out")
        Try
            File.WriteAllText(logFile, "old run")
            Utils.OpenLog(dir)
            Utils.WriteStringToLog("text line")
            ' Count 3 writes only ABC of the four bytes, while WriteLogStr writes hex text.
            Utils.WriteLog(New Byte() {65, 66, 67, 68}, 3)
            Utils.WriteLogStr(New Byte() {1, 171}, 2)
            Utils.CloseLog()
            Dim content = File.ReadAllText(logFile)
            Assert.DoesNotContain("old run", content)
            Assert.Contains("ABC", content)
            Assert.DoesNotContain("ABCD", content)
            Assert.Contains("text line", content)
            Assert.Contains("01 AB ", content)
        Finally
            ' The test expects this repeat call to be harmless, so the file is still released when
            ' an assertion fails first.
            Utils.CloseLog()
            File.Delete(dir & "\log.out") ' left beside dir when MONO_IOMAP is not set
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub ArrayToHexString()
        Assert.Equal("01 AB ", Utils.ArrayToHexString(New Byte() {0, 1, 171, 255}, 1, 2))
        Assert.Equal("", Utils.ArrayToHexString(New Byte() {1}, 0, 0))
        Dim Full(255) As Byte
        Full(255) = 171
        Assert.EndsWith("00 AB ", Utils.ArrayToHexString(Full, 0, 256))
    End Sub

    <Fact>
    Public Sub Dos2WinHeb()
        ' Reversed; 128-154 map onto 224-250; comma 44 -> '.', double quote 34 -> '~'.
        Dim dos = Ansi.GetString(New Byte() {128, 129, 154, 44, 34, 65})
        ' Output is reversed: 65 moves first, 34 becomes 126, 44 becomes 46, and 154, 129, 128
        ' become 250, 225, 224.
        Dim expected = Ansi.GetString(New Byte() {65, 126, 46, 250, 225, 224})
        Assert.Equal(expected, Utils.Dos2WinHeb(dos))
    End Sub

    <Fact>
    Public Sub IPAddresses()
        Assert.Equal("192.168.1.25", Utils.BuildIPAddress("192.168.1.10", 25))
        Assert.Equal(CByte(77), Utils.GetIPClassD(Net.IPAddress.Parse("10.0.0.77")))
    End Sub

    <Fact>
    Public Sub CreateObjID()
        Assert.Equal("Dev", Utils.CreateObjID("Dev"))
        ' The number is padded to two digits, 123 stays whole, and no number leaves the prefix
        ' alone.
        Assert.Equal("Dev03", Utils.CreateObjID("Dev", 3))
        Assert.Equal("Dev123", Utils.CreateObjID("Dev", 123))
    End Sub

End Class
