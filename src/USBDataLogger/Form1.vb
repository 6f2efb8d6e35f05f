' Holds the class-level state of a Windows Forms window: device identifier constants, fixed packet
' and flash block sizes, scaling constants for raw accelerometer and magnetometer counts, and
' per-axis fields for accelerometer, magnetometer and gyro readings with their minimum and maximum
' values. The rest of the fields are designer-declared controls, and two of them are
' System.Timers.Timer instances, so any code they trigger must follow that class's threading
' rules. Importing System.Math lets its functions be called without the Math prefix anywhere in
' the class.
Imports System.Threading
Imports System.ComponentModel
Imports System.Security
Imports System.Security.Permissions
Imports System.IO.Pipes
Imports System.Timers
Imports System.Globalization 'Needed for Culture matching switch
Imports System.Math
Imports Utilities
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hexadecimal literal equal to 1240 in decimal, typed Integer like PID so both compare with
    ''' Integer values without conversion.
    ''' </summary>
    Const VID As Integer = &H4D8
    ''' <summary>
    ''' Fits in 16 bits but stays positive (64506), because a four-digit hex literal in VB is an
    ''' Integer, not a Short.
    ''' </summary>
    Const PID As Integer = &HFBFA

    'The VB version of 6D0F uses 54 bytes for Loadcell, MagAccel, and AnalogGyro packets
    Const PacketSize As Integer = 54
    ''' <summary>
    ''' PacketSize (54) is 30 bytes larger than SpecialPacketSize (24), so a buffer sized by
    ''' PacketSize can hold either kind of packet.
    ''' </summary>
    Const SpecialPacketSize As Integer = 24

    ''' <summary>
    ''' The sample count and PacketData9DOFSize are independent constants, so changing one does not
    ''' update the other and they must be kept consistent by hand.
    ''' </summary>
    Const PacketData9DOFNumOfSensorSamples As Integer = 8
    Const PacketData9DOFSize As Integer = 50



    ''' <summary>
    ''' Typed Byte, so any new value must stay within 0 to 255 or the declaration will not compile.
    ''' </summary>
    Const FlashBlockSize As Byte = 60

    ''' <summary>
    ''' Has no initializer, so it is Nothing until something assigns it.
    ''' </summary>
    Dim DeviceToReopen As String

    ''' <summary>
    ''' As a Byte it starts at 0 and can only hold 0 to 255.
    ''' </summary>
    Dim CurrentInstance As Byte

    ''' <summary>
    ''' Each of these three Byte fields starts at 0 and holds one byte value on its own.
    ''' </summary>
    Dim CBFaultData As Byte
    Dim CBOverflowData As Byte
    Dim CBOtherErrorData As Byte

    ''' <summary>
    ''' Both ADC results start at 0 until assigned.
    ''' </summary>
    Dim ADC0Result As Integer
    Dim ADC1Result As Integer

    'Define Constants for use with the MBRD_003A board configuration
    Private Const MBRD_003A_AccResolution As Single = 0.00006103515625!
    ''' <summary>
    ''' The MBRD_003A resolution equals LSM303D_G_Range divided by 2 raised to LSM303D_Data_Bits: 4
    ''' / 65536 = 0.00006103515625. A raw count of 16384 therefore scales to 1.0. Range and bit
    ''' count are Single, so dividing them never truncates to an integer.
    ''' </summary>
    Private Const LSM303D_G_Range As Single = 4
    Private Const LSM303D_Data_Bits As Single = 16


    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so all three axes are Integer and
    ''' start at 0.
    ''' </summary>
    Dim Acc_x, Acc_y, Acc_z As Integer
    ''' <summary>
    ''' No initializer is given, so each minimum starts at 0 rather than at a first reading.
    ''' </summary>
    Dim MinX, MinY, MinZ As Integer
    ''' <summary>
    ''' Like the minimums, each maximum starts at 0.
    ''' </summary>
    Dim MaxX, MaxY, MaxZ As Integer
    ''' <summary>
    ''' MaxSum is Single while the axis extremes are Integer, so an Integer sum assigned here widens
    ''' to Single.
    ''' </summary>
    Dim MaxSum As Single

    ''' <summary>
    ''' At 0.004 per count, a raw reading of 250 scales to 1.0. This step is 65.536 times the
    ''' MBRD_003A step (0.004 × 16384).
    ''' </summary>
    Const MBRD_002A_AccResolution As Single = 0.004

    ''' <summary>
    ''' Single, the same type as both board resolution constants, so either one can be assigned here
    ''' without conversion.
    ''' </summary>
    Dim AccResolution As Single

    ''' <summary>
    ''' Raw magnetometer axes are Integer and are scaled by MagResolution: 1055 counts ×
    ''' 0.0009478673 ≈ 1.0.
    ''' </summary>
    Dim Mag_x, Mag_y, Mag_z As Integer
    Dim MinMagX, MinMagY, MinMagZ As Integer
    Dim MaxMagX, MaxMagY, MaxMagZ As Integer
    ''' <summary>
    ''' Single like MaxSum, so sums of the Integer magnetometer extremes widen on assignment.
    ''' </summary>
    Dim MaxMagSum As Single
    'LSM303D datasheet states made linear depending on the gauss range, -2 thru 2 gauss was my choice, -4 thru 4, gauss has a resolution of 0.0009478673 gauss per molecule
    Const MagResolution As Single = 0.0009478673!


    ''' <summary>
    ''' Raw gyro axes are Integer, but their extremes below are Single, so an axis value widens when
    ''' stored as a minimum or maximum.
    ''' </summary>
    Dim Gyro_x, Gyro_y, Gyro_z As Integer
    Dim GyroMax_x, GyroMax_y, GyroMax_z As Single
    Dim GyroMin_x, GyroMin_y, GyroMin_z As Single



    'Debug variable used to detect data bursts in a MeasurementServer blocks

    Dim DY1, DY2, ABS_Y1, ABS_Y2 As Integer
    ''' <summary>
    ''' DY1, DY2, ABS_Y1 and ABS_Y2 on the line above are all Integer through their shared As
    ''' clause. These three are Byte, and with VB's default overflow checking, assigning a value
    ''' outside 0 to 255 raises an OverflowException.
    ''' </summary>
    Dim SH1, SH2, RTC_Delta As Byte

    'This is used to be able to differentiate between two different device
    'Debug2 is displayed in the device side together with sensor status

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Every control here is declared WithEvents, so a method with a Handles clause naming it is
    ''' wired automatically; removing WithEvents makes those clauses fail to compile.
    ''' </summary>
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnGetPicVersion As System.Windows.Forms.Button
    Friend WithEvents btnSensorsSoftwareDownload As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents textWriteAddr As System.Windows.Forms.TextBox
    Friend WithEvents btnWriteData As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents textWriteData As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnReadData As System.Windows.Forms.Button
    Friend WithEvents btnGetSROMID As System.Windows.Forms.Button
    Friend WithEvents chkLed4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLed3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLed2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLed1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox36 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox35 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox34 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox33 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox31 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox32 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox30 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnTestFlash As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TB_FlashPage As System.Windows.Forms.TextBox
    Friend WithEvents chkLed6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLed5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers that touch controls must marshal to the UI thread.
    ''' </summary>
    Friend WithEvents tmrAutoConnect As System.Timers.Timer
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TB_ErrorPacketsCounter1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Pps1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Time1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_DataPacketsCounter1 As System.Windows.Forms.TextBox
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents TB_AN1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_AN0 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents AN1Panel As System.Windows.Forms.Panel
    Friend WithEvents grpBootloader As System.Windows.Forms.GroupBox
    Friend WithEvents btnBootLoader As System.Windows.Forms.Button
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file, so FileName should be
    ''' read only after that result.
    ''' </summary>
    Friend WithEvents OpenFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents btnEncrypt As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting Value outside Minimum to Maximum throws ArgumentOutOfRangeException, so progress
    ''' values must be clamped first.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEncFname As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' TrackBar.Value has the same range rule as ProgressBar: it must lie between Minimum and
    ''' Maximum or the setter throws.
    ''' </summary>
    Friend WithEvents TB_X As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TB_Z As System.Windows.Forms.TrackBar
    Friend WithEvents TB_Y As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents LB_Z As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LB_Model0 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents LB_Sensors0 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents LB_Board0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents LB_Sensors1 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents LB_Board1 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents LB_Model1 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents LB_SW_Version1 As System.Windows.Forms.Label
    Friend WithEvents LB_BL_Version1 As System.Windows.Forms.Label
    Friend WithEvents LB_SerialNumber1 As System.Windows.Forms.Label
    Friend WithEvents chkWriteLog As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents lblDeviceCount As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents textNumOfSensors0 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents textNumOfSensors1 As System.Windows.Forms.Label
    Friend WithEvents textPacketSize1 As System.Windows.Forms.TextBox
    Friend WithEvents btnBugTest As System.Windows.Forms.Button
    Friend WithEvents rbDigitalGyro As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnlSW1 As System.Windows.Forms.Panel
    Friend WithEvents TBStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TBTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents AN0Panel As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer fields from here on are declared in the same way as those above, so the
    ''' WithEvents and timer rules apply to them too.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents textPacketSize0 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_Time0 As System.Windows.Forms.TextBox
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Like tmrAutoConnect, this timer fires on a worker thread unless SynchronizingObject is set,
    ''' so display updates from it must be marshalled to the UI thread.
    ''' </summary>
    Friend WithEvents DisplayTimer As System.Timers.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_Pps0 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TB_DataPacketsCounter0 As System.Windows.Forms.TextBox
    Friend WithEvents TB_ErrorPacketsCounter0 As System.Windows.Forms.TextBox
#End Region


End Class
