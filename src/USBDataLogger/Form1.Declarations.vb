' Holds the form's shared state: per-device arrays with two slots each, sensor-enable and error
' flag fields, arrays of display controls, and a set of double values with fixed starting values.
' The constructor only runs the designer's InitializeComponent, and Dispose releases the
' designer's component container before the base form cleans up.
Imports System.Timers
Imports System.Threading
Imports HID_USB

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global declarations"

    ''' <summary>
    ''' An array declared with upper bound 1 has two elements, indices 0 and 1, so each of these
    ''' arrays keeps separate values for two slots.
    ''' </summary>
    Dim NumOfsensors(1) As Integer
    Dim NumOfSensorsMask(1) As Integer
    Dim LoadCellActive As Boolean = False
    Dim AccelerometerActive As Boolean = True
    Dim MagnetometerActive As Boolean = False
    Dim AnalogGyroActive As Boolean = False
    Dim DigitalGyroActive As Boolean = False

    'Read thread
    Dim ReadThread(1) As Thread
    Dim mHidComm(1) As USBDevice
    Dim OpenedDevices(1) As String

    Dim ErrorPacketsCounter(1) As Long
    Dim DataPacketsCounter(1) As Long
    Dim OtherErrorFlags As Byte = 0
    Dim LedFaultFlags As Byte = 0
    Dim OverflowFlags As Byte = 0
    Dim StartTime(1) As DateTime

    Dim LastOpenedInstance As Byte = 0

    'Displayed values (instanced)
    Dim textTime(1) As TextBox
    Dim textDataPacketsCounter(1) As TextBox
    Dim textNumOfsensors(1) As Label
    Dim textErrorPacketsCounter(1) As TextBox
    Dim textPps(1) As TextBox
    ''' <summary>
    ''' Upper bound 7 gives eight check boxes in each of these three arrays.
    ''' </summary>
    Dim chkLedFault(7), chkOverflow(7), chkOtherError(7) As CheckBox

    'Displayed values
    Dim textModel(1) As Label
    Dim textBoard(1) As Label
    Dim textSensors(1) As Label
    Dim textSerialNumber(1) As Label
    Dim textSWVersion(1) As Label
    Dim textBLVersion(1) As Label

    ''' <summary>
    ''' Upper bound 60 makes this a 61-byte buffer.
    ''' </summary>
    Dim FlashWriteData(60) As Byte

    ''' <summary>
    ''' ReadOnly keeps this lock object from being replaced, so every SyncLock on it uses the same
    ''' instance.
    ''' </summary>
    Public ReadOnly GUILockObject As New Object

    'Timers & Counters to identify lost packets
    Dim Stopwatch(1) As Stopwatch
    Dim MaxPacketInterval(1) As Integer
    Dim DebugPackCnt(1) As Byte
    Dim DebugLostPack(1) As Long
    Dim mModel(1) As String

#End Region

    ''' <summary>
    ''' AEq_1 starts at 1 while AEq_2 to AEq_4 start at 0.
    ''' </summary>
    Dim AEq_1 As Double = 1
    Dim AEq_2 As Double = 0
    Dim AEq_3 As Double = 0
    Dim AEq_4 As Double = 0
    Dim a_x As Double = 0
    Dim a_y As Double = 0
    Dim a_z As Double = 0
    Dim w_x As Double = 0
    Dim w_y As Double = 0
    Dim w_z As Double = 0
    Dim m_x As Double = 100
    Dim m_y As Double = 100
    Dim m_z As Double = 100

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
