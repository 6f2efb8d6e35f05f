' Replacement for the HID driver library: HID_USB.USBDevice, only the members Form1 calls.
' It reaches no real HID bus. The attached boards are the in-process stand-ins of Board.vb, one per
' board file in the folder named by the environment variable HID_USB_BOARDS.
Imports System.Collections
Imports System.IO

Public Class USBDevice
    Implements IDisposable

    Private ReadOnly mUniqueID As String
    Private ReadOnly mPort As BoardPort   ' Nothing when the board was not on the bus at open time
    Private mDisposed As Boolean

    ''' <summary>Adds the UniqueID of each board on the bus with these ids, open or not, sorted.</summary>
    Public Shared Sub GetAllDevices(ByVal PID As Integer, ByVal VID As Integer, ByVal list As ArrayList)
        For Each id As String In Board.Attached(VID, PID)
            list.Add(id)
        Next
    End Sub

    ''' <summary>Opens a handle of its own on the board. A board that is not on the bus gives a
    ''' handle that is invalid from the start.</summary>
    Public Sub New(ByVal UniqueID As String)
        mUniqueID = UniqueID
        Dim b As Board = Board.Find(UniqueID)
        If b IsNot Nothing Then mPort = b.Open()
        If mPort Is Nothing Then Console.WriteLine("HID_USB: no board " & UniqueID & " on the bus, the handle is invalid")
    End Sub

    Public ReadOnly Property UniqueID() As String
        Get
            Return mUniqueID
        End Get
    End Property

    ''' <summary>Set by Form1 to its instance slot.</summary>
    Public Property Inst() As String

    ''' <summary>True once the board is gone (unplugged, or off the bus after a reset). It stays
    ''' True when the board comes back.</summary>
    Public ReadOnly Property IsInvalid() As Boolean
        Get
            Return mDisposed OrElse mPort Is Nothing OrElse Not mPort.Valid
        End Get
    End Property

    Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal timeoutMs As Integer) As Integer
        Return Read(buffer, offset, buffer.Length - offset, timeoutMs)
    End Function

    ''' <summary>Waits for the board's next packet, copies at most count bytes of it at offset and
    ''' returns that length. TimeoutException when none came in time, IOException once the board is
    ''' gone (packets it sent before are still returned first).</summary>
    Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer, ByVal timeoutMs As Integer) As Integer
        If mDisposed Then Throw New ObjectDisposedException("USBDevice")
        If mPort Is Nothing Then Throw New IOException("Board " & mUniqueID & " is not attached.")
        Dim packet() As Byte = mPort.Take(timeoutMs)
        Dim n As Integer = Math.Min(packet.Length, Math.Min(count, buffer.Length - offset))
        Array.Copy(packet, 0, buffer, offset, n)
        Return n
    End Function

    ''' <summary>Hands the packet to the board; returns the bytes written, -1 once the board is gone.</summary>
    Public Function Write(ByVal buffer() As Byte, ByVal length As Integer) As Int32
        If IsInvalid Then Return -1
        length = Math.Min(length, buffer.Length)
        Dim packet(length - 1) As Byte
        Array.Copy(buffer, packet, length)
        If Not mPort.Board.Receive(packet, mPort) Then Return -1
        Return length
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If mDisposed Then Return
        mDisposed = True
        If mPort IsNot Nothing Then mPort.Board.Close(mPort)
        GC.SuppressFinalize(Me)
    End Sub

    ' A handle left open and dropped is closed when it is collected.
    Protected Overrides Sub Finalize()
        Dispose()
    End Sub
End Class
