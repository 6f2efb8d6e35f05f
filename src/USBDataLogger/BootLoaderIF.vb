' The firmware download interface: encrypts Intel HEX files into .mfw files and talks to a
' board's bootloader over an open USBDevice.
Imports System.IO
Imports System.Security.Cryptography
Imports HID_USB

Namespace Global.BootLoaderHID

    Public Class BootLoaderIF

        ' Bootloader packets: the host sends {49, code, ...}; the bootloader answers {&H36, code, ...}.
        Const CommandPacket As Byte = 49
        Const BootLoaderReply As Byte = &H36
        Const AskVersion As Byte = 6
        Const WriteBlock As Byte = &H40
        Const Verify As Byte = &H41
        Const ReplyTimeout As Integer = 1000

        Public Event DataChanged(ByVal sender As Object, ByVal comment As String)
        Public Event WriteProccess(ByVal sender As Object, ByVal percent As Double)

        Private Device As USBDevice
        Private BlockSize As Integer

        Public Sub New(ByVal Dev As USBDevice, ByVal FlashBlockSize As Integer)
            Device = Dev
            BlockSize = FlashBlockSize
        End Sub

        ''' <summary>
        ''' Asks the board for its version: a board in application mode answers with its &amp;H35
        ''' versions packet, its bootloader with a &amp;H36 one.
        ''' </summary>
        Public Function IsBootLoader() As Boolean
            Dim Reply() As Byte = Request(New Byte() {CommandPacket, AskVersion}, AskVersion)
            Return Reply IsNot Nothing AndAlso Reply(0) = BootLoaderReply
        End Function

        ''' <summary>
        ''' Downloads a .mfw file in blocks, each acknowledged by the board, then asks the board to
        ''' verify the whole image. Returns True when the board verified it.
        ''' </summary>
        Public Function Download(ByVal MfwFileName As String) As Boolean
            If MfwFileName = "" OrElse Not File.Exists(MfwFileName) OrElse New FileInfo(MfwFileName).Length = 0 Then
                RaiseEvent DataChanged(Me, "Firmware file is missing or empty: " & MfwFileName)
                Return False
            End If
            Dim Image() As Byte = File.ReadAllBytes(MfwFileName)
            Dim Blocks As Integer = (Image.Length + BlockSize - 1) \ BlockSize
            RaiseEvent DataChanged(Me, "Downloading " & Path.GetFileName(MfwFileName) & " in " & Blocks & " blocks")
            For Block As Integer = 0 To Blocks - 1
                Dim Len As Integer = Math.Min(BlockSize, Image.Length - Block * BlockSize)
                Dim Packet(4 + Len) As Byte
                Packet(0) = CommandPacket
                Packet(1) = WriteBlock
                Packet(2) = Block Mod 256
                Packet(3) = Block \ 256
                Packet(4) = Len
                Array.Copy(Image, Block * BlockSize, Packet, 5, Len)
                Dim Ack() As Byte = Request(Packet, WriteBlock)
                If Ack Is Nothing OrElse Ack(4) <> 1 Then
                    RaiseEvent DataChanged(Me, "Block " & Block & " was not acknowledged")
                    Return False
                End If
                RaiseEvent WriteProccess(Me, (Block + 1) * 100.0 / Blocks)
            Next
            Dim Answer() As Byte = Request(New Byte() {CommandPacket, Verify, Image.Length And &HFF, (Image.Length >> 8) And &HFF,
                                                       (Image.Length >> 16) And &HFF, (Image.Length >> 24) And &HFF}, Verify)
            If Answer IsNot Nothing AndAlso Answer(2) = 1 Then
                RaiseEvent DataChanged(Me, "Firmware verified OK.")
                Return True
            End If
            RaiseEvent DataChanged(Me, "Firmware verify failed.")
            Return False
        End Function

        ' Sends a packet and waits for the reply carrying Code in byte 1; Nothing on time-out.
        Private Function Request(ByVal Packet() As Byte, ByVal Code As Byte) As Byte()
            Dim Buffer(63) As Byte
            If Device.Write(Packet, Packet.Length) <> Packet.Length Then Return Nothing
            Dim Deadline As Date = Now.AddMilliseconds(ReplyTimeout)
            Do While Now < Deadline
                Try
                    If Device.Read(Buffer, 0, ReplyTimeout) > 1 AndAlso Buffer(1) = Code Then Return Buffer
                Catch ex As TimeoutException
                    Return Nothing
                End Try
            Loop
            Return Nothing
        End Function

        ''' <summary>
        ''' Encrypts an Intel HEX file with AES-128 under Key into a .mfw file: the random IV, then
        ''' the CBC cipher text. A MfwFileName without a folder lands beside the hex file.
        ''' </summary>
        Public Shared Sub EncryptHEX(ByVal HexFileName As String, ByVal MfwFileName As String, ByVal Key() As Byte)
            If Path.GetDirectoryName(MfwFileName) = "" Then
                MfwFileName = Path.Combine(Path.GetDirectoryName(HexFileName), MfwFileName)
            End If
            Using Cipher As Aes = Aes.Create()
                Cipher.Key = Key
                Cipher.GenerateIV()
                Using Output As New FileStream(MfwFileName, FileMode.Create)
                    Output.Write(Cipher.IV, 0, Cipher.IV.Length)
                    Using Crypto As New CryptoStream(Output, Cipher.CreateEncryptor(), CryptoStreamMode.Write)
                        Dim Plain() As Byte = File.ReadAllBytes(HexFileName)
                        Crypto.Write(Plain, 0, Plain.Length)
                    End Using
                End Using
            End Using
        End Sub

    End Class

End Namespace
