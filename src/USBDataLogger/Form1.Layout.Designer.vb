Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.textPacketSize0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_DataPacketsCounter0 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_Time0 = New System.Windows.Forms.TextBox()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.DisplayTimer = New System.Timers.Timer()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_Pps0 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_ErrorPacketsCounter0 = New System.Windows.Forms.TextBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.textPacketSize1 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TB_PacketInterval2 = New System.Windows.Forms.TextBox()
        Me.TB_PacketInterval1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TB_Lost0 = New System.Windows.Forms.TextBox()
        Me.TB_Lost1 = New System.Windows.Forms.TextBox()
        Me.TB_ErrorPacketsCounter1 = New System.Windows.Forms.TextBox()
        Me.TB_Pps1 = New System.Windows.Forms.TextBox()
        Me.TB_Time1 = New System.Windows.Forms.TextBox()
        Me.TB_DataPacketsCounter1 = New System.Windows.Forms.TextBox()
        Me.CmbInst = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnClearLog = New System.Windows.Forms.Button()
        Me.AN0Panel = New System.Windows.Forms.Panel()
        Me.AN1Panel = New System.Windows.Forms.Panel()
        Me.TB_AN1 = New System.Windows.Forms.TextBox()
        Me.TB_AN0 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CsglView1 = New OpenGLView.CSGLView()
        Me.btnGetPicVersion = New System.Windows.Forms.Button()
        Me.btnSensorsSoftwareDownload = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbDigitalGyro = New System.Windows.Forms.RadioButton()
        Me.rbAccelerometer = New System.Windows.Forms.RadioButton()
        Me.rbMagnetometer = New System.Windows.Forms.RadioButton()
        Me.btnReadI2cReg = New System.Windows.Forms.Button()
        Me.btnWriteI2cReg = New System.Windows.Forms.Button()
        Me.btnReadData = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.textWriteData = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.textWriteAddr = New System.Windows.Forms.TextBox()
        Me.btnWriteData = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnGetSROMID = New System.Windows.Forms.Button()
        Me.chkLed1 = New System.Windows.Forms.CheckBox()
        Me.chkLed2 = New System.Windows.Forms.CheckBox()
        Me.chkLed3 = New System.Windows.Forms.CheckBox()
        Me.chkLed4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkLed6 = New System.Windows.Forms.CheckBox()
        Me.chkLed5 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btInitSensors = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox36 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox35 = New System.Windows.Forms.CheckBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox33 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.btnTestFlash = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TB_FlashPage = New System.Windows.Forms.TextBox()
        Me.tmrAutoConnect = New System.Timers.Timer()
        Me.Label234 = New System.Windows.Forms.Label()
        Me.grpBootloader = New System.Windows.Forms.GroupBox()
        Me.lblDLProcess = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxEncFname = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnEncrypt = New System.Windows.Forms.Button()
        Me.btnBootLoader = New System.Windows.Forms.Button()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.TB_X = New System.Windows.Forms.TrackBar()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Btn_ClrStat = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LB_MinZ = New System.Windows.Forms.Label()
        Me.LB_MinY = New System.Windows.Forms.Label()
        Me.LB_MinX = New System.Windows.Forms.Label()
        Me.LB_MaxZ = New System.Windows.Forms.Label()
        Me.LB_MaxY = New System.Windows.Forms.Label()
        Me.LB_MaxX = New System.Windows.Forms.Label()
        Me.LB_g2 = New System.Windows.Forms.Label()
        Me.LB_g1 = New System.Windows.Forms.Label()
        Me.LB_SumG = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LB_Z = New System.Windows.Forms.Label()
        Me.LB_Y = New System.Windows.Forms.Label()
        Me.LB_X = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TB_Z = New System.Windows.Forms.TrackBar()
        Me.TB_Y = New System.Windows.Forms.TrackBar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.LB_SumMAG = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.BtnMagClrStat = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LB_MAG_MinZ = New System.Windows.Forms.Label()
        Me.LB_MAG_MinY = New System.Windows.Forms.Label()
        Me.LB_MAG_MinX = New System.Windows.Forms.Label()
        Me.LB_MAG_MaxZ = New System.Windows.Forms.Label()
        Me.LB_MAG_MaxY = New System.Windows.Forms.Label()
        Me.LB_MAG_MaxX = New System.Windows.Forms.Label()
        Me.LB_MAG_Z = New System.Windows.Forms.Label()
        Me.LB_MAG_Y = New System.Windows.Forms.Label()
        Me.LB_MAG_X = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TB_MAG_Z = New System.Windows.Forms.TrackBar()
        Me.TB_MAG_Y = New System.Windows.Forms.TrackBar()
        Me.TB_MAG_X = New System.Windows.Forms.TrackBar()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TBTemp = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TBStatus = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LB_GYRO_V_Z = New System.Windows.Forms.Label()
        Me.LB_GYRO_V_Y = New System.Windows.Forms.Label()
        Me.LB_GYRO_V_X = New System.Windows.Forms.Label()
        Me.BtnGyroClrStat = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LB_GYRO_MinZ = New System.Windows.Forms.Label()
        Me.LB_GYRO_MinY = New System.Windows.Forms.Label()
        Me.LB_GYRO_MinX = New System.Windows.Forms.Label()
        Me.LB_GYRO_MaxZ = New System.Windows.Forms.Label()
        Me.LB_GYRO_MaxY = New System.Windows.Forms.Label()
        Me.LB_GYRO_MaxX = New System.Windows.Forms.Label()
        Me.LB_GYRO_Z = New System.Windows.Forms.Label()
        Me.LB_GYRO_Y = New System.Windows.Forms.Label()
        Me.LB_GYRO_X = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TB_GYRO_Z = New System.Windows.Forms.TrackBar()
        Me.TB_GYRO_Y = New System.Windows.Forms.TrackBar()
        Me.TB_GYRO_X = New System.Windows.Forms.TrackBar()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.grpSensorData = New System.Windows.Forms.GroupBox()
        Me.LB_SensorData_SH1 = New System.Windows.Forms.Label()
        Me.LB_SensorData_Y1 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LB_DY = New System.Windows.Forms.Label()
        Me.LB_SensorData_DY1 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.textNumOfSensors0 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LB_Sensors0 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.LB_Board0 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.LB_Model0 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LB_SW_Version0 = New System.Windows.Forms.Label()
        Me.LB_BL_Version0 = New System.Windows.Forms.Label()
        Me.LB_SerialNumber0 = New System.Windows.Forms.Label()
        Me.gbLoadCells = New System.Windows.Forms.GroupBox()
        Me.GroupBoxLog = New System.Windows.Forms.GroupBox()
        Me.chkWriteLog = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.textNumOfSensors1 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.LB_Sensors1 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.LB_Board1 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.LB_Model1 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.LB_SW_Version1 = New System.Windows.Forms.Label()
        Me.LB_BL_Version1 = New System.Windows.Forms.Label()
        Me.LB_SerialNumber1 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.btnBugTest = New System.Windows.Forms.Button()
        Me.lblDeviceCount = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlSW1 = New System.Windows.Forms.Panel()
        Dim LoadFWFile As System.Windows.Forms.Button = New System.Windows.Forms.Button()
        CType(Me.DisplayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.tmrAutoConnect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBootloader.SuspendLayout()
        CType(Me.TB_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.TB_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.TB_MAG_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_MAG_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_MAG_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.TB_GYRO_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_GYRO_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_GYRO_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSensorData.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gbLoadCells.SuspendLayout()
        Me.GroupBoxLog.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'LoadFWFile
        '
        LoadFWFile.Location = New System.Drawing.Point(182, 51)
        LoadFWFile.Name = "LoadFWFile"
        LoadFWFile.Size = New System.Drawing.Size(66, 22)
        LoadFWFile.TabIndex = 66
        LoadFWFile.Text = "Browse..."
        LoadFWFile.UseVisualStyleBackColor = True
        AddHandler LoadFWFile.Click, AddressOf LoadFWFile_Click
        '
        'btnOpen
        '
        Me.btnOpen.Enabled = False
        Me.btnOpen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOpen.Location = New System.Drawing.Point(9, 91)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(114, SpecialPacketSize)
        Me.btnOpen.TabIndex = 0
        Me.btnOpen.Text = "Open"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnClose.Location = New System.Drawing.Point(9, 121)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(114, SpecialPacketSize)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'textPacketSize0
        '
        Me.textPacketSize0.BackColor = System.Drawing.SystemColors.Info
        Me.textPacketSize0.Enabled = False
        Me.textPacketSize0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.textPacketSize0.Location = New System.Drawing.Point(138, 52)
        Me.textPacketSize0.Name = "textPacketSize0"
        Me.textPacketSize0.ReadOnly = True
        Me.textPacketSize0.Size = New System.Drawing.Size(47, 22)
        Me.textPacketSize0.TabIndex = 2
        Me.textPacketSize0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, PacketSize)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Packet Size:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_DataPacketsCounter0
        '
        Me.TB_DataPacketsCounter0.BackColor = System.Drawing.SystemColors.Info
        Me.TB_DataPacketsCounter0.Enabled = False
        Me.TB_DataPacketsCounter0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_DataPacketsCounter0.Location = New System.Drawing.Point(138, 82)
        Me.TB_DataPacketsCounter0.Name = "TB_DataPacketsCounter0"
        Me.TB_DataPacketsCounter0.Size = New System.Drawing.Size(47, 22)
        Me.TB_DataPacketsCounter0.TabIndex = 4
        Me.TB_DataPacketsCounter0.Text = "0"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 22)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Packets Counter:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Time Elapsed (Sec):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Time0
        '
        Me.TB_Time0.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Time0.Enabled = False
        Me.TB_Time0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_Time0.Location = New System.Drawing.Point(138, 166)
        Me.TB_Time0.Name = "TB_Time0"
        Me.TB_Time0.Size = New System.Drawing.Size(47, 22)
        Me.TB_Time0.TabIndex = 7
        Me.TB_Time0.Text = "0"
        '
        'lstLog
        '
        Me.lstLog.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lstLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lstLog.FormattingEnabled = True
        Me.lstLog.Location = New System.Drawing.Point(16, 23)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.ScrollAlwaysVisible = True
        Me.lstLog.Size = New System.Drawing.Size(355, 199)
        Me.lstLog.TabIndex = 9
        '
        'DisplayTimer
        '
        Me.DisplayTimer.Enabled = True
        Me.DisplayTimer.Interval = 50.0R
        Me.DisplayTimer.SynchronizingObject = Me
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Duration (mSec):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Pps0
        '
        Me.TB_Pps0.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Pps0.Enabled = False
        Me.TB_Pps0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_Pps0.Location = New System.Drawing.Point(138, 193)
        Me.TB_Pps0.Name = "TB_Pps0"
        Me.TB_Pps0.Size = New System.Drawing.Size(47, 22)
        Me.TB_Pps0.TabIndex = 10
        Me.TB_Pps0.Text = "0"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Error Packets Counter:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_ErrorPacketsCounter0
        '
        Me.TB_ErrorPacketsCounter0.BackColor = System.Drawing.SystemColors.Info
        Me.TB_ErrorPacketsCounter0.Enabled = False
        Me.TB_ErrorPacketsCounter0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_ErrorPacketsCounter0.Location = New System.Drawing.Point(138, 110)
        Me.TB_ErrorPacketsCounter0.Name = "TB_ErrorPacketsCounter0"
        Me.TB_ErrorPacketsCounter0.Size = New System.Drawing.Size(47, 22)
        Me.TB_ErrorPacketsCounter0.TabIndex = 12
        Me.TB_ErrorPacketsCounter0.Text = "0"
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnStart.Location = New System.Drawing.Point(9, 151)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(114, SpecialPacketSize)
        Me.btnStart.TabIndex = 14
        Me.btnStart.Text = "Start"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.textPacketSize1)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.TB_PacketInterval2)
        Me.GroupBox1.Controls.Add(Me.TB_PacketInterval1)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.TB_Lost0)
        Me.GroupBox1.Controls.Add(Me.TB_Lost1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TB_ErrorPacketsCounter1)
        Me.GroupBox1.Controls.Add(Me.TB_ErrorPacketsCounter0)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TB_Pps1)
        Me.GroupBox1.Controls.Add(Me.TB_Pps0)
        Me.GroupBox1.Controls.Add(Me.TB_Time1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TB_Time0)
        Me.GroupBox1.Controls.Add(Me.TB_DataPacketsCounter1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TB_DataPacketsCounter0)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.textPacketSize0)
        Me.GroupBox1.Location = New System.Drawing.Point(142, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(247, 255)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data Packets Information"
        '
        'textPacketSize1
        '
        Me.textPacketSize1.BackColor = System.Drawing.SystemColors.Info
        Me.textPacketSize1.Enabled = False
        Me.textPacketSize1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.textPacketSize1.Location = New System.Drawing.Point(194, 51)
        Me.textPacketSize1.Name = "textPacketSize1"
        Me.textPacketSize1.ReadOnly = True
        Me.textPacketSize1.Size = New System.Drawing.Size(47, 22)
        Me.textPacketSize1.TabIndex = 39
        Me.textPacketSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label70.Location = New System.Drawing.Point(201, 27)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(18, 16)
        Me.Label70.TabIndex = 38
        Me.Label70.Text = "2"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label68.Location = New System.Drawing.Point(154, 27)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(18, 16)
        Me.Label68.TabIndex = 37
        Me.Label68.Text = "1"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label66.Location = New System.Drawing.Point(6, 27)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(108, 16)
        Me.Label66.TabIndex = 36
        Me.Label66.Text = "Device Instanse:"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 224)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(132, 16)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "Max Packets Interval:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_PacketInterval2
        '
        Me.TB_PacketInterval2.BackColor = System.Drawing.SystemColors.Info
        Me.TB_PacketInterval2.Enabled = False
        Me.TB_PacketInterval2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_PacketInterval2.Location = New System.Drawing.Point(194, 222)
        Me.TB_PacketInterval2.Name = "TB_PacketInterval2"
        Me.TB_PacketInterval2.Size = New System.Drawing.Size(47, 22)
        Me.TB_PacketInterval2.TabIndex = 31
        Me.TB_PacketInterval2.Text = "0"
        '
        'TB_PacketInterval1
        '
        Me.TB_PacketInterval1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_PacketInterval1.Enabled = False
        Me.TB_PacketInterval1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_PacketInterval1.Location = New System.Drawing.Point(138, 222)
        Me.TB_PacketInterval1.Name = "TB_PacketInterval1"
        Me.TB_PacketInterval1.Size = New System.Drawing.Size(47, 22)
        Me.TB_PacketInterval1.TabIndex = 30
        Me.TB_PacketInterval1.Text = "0"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label36.Location = New System.Drawing.Point(6, 141)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(132, 19)
        Me.Label36.TabIndex = 29
        Me.Label36.Text = "Lost Packets Counter:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Lost0
        '
        Me.TB_Lost0.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Lost0.Enabled = False
        Me.TB_Lost0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_Lost0.Location = New System.Drawing.Point(138, 138)
        Me.TB_Lost0.Name = "TB_Lost0"
        Me.TB_Lost0.Size = New System.Drawing.Size(47, 22)
        Me.TB_Lost0.TabIndex = 28
        Me.TB_Lost0.Text = "0"
        '
        'TB_Lost1
        '
        Me.TB_Lost1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Lost1.Enabled = False
        Me.TB_Lost1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_Lost1.Location = New System.Drawing.Point(194, 137)
        Me.TB_Lost1.Name = "TB_Lost1"
        Me.TB_Lost1.Size = New System.Drawing.Size(47, 22)
        Me.TB_Lost1.TabIndex = 27
        Me.TB_Lost1.Text = "0"
        '
        'TB_ErrorPacketsCounter1
        '
        Me.TB_ErrorPacketsCounter1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_ErrorPacketsCounter1.Enabled = False
        Me.TB_ErrorPacketsCounter1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_ErrorPacketsCounter1.Location = New System.Drawing.Point(194, 110)
        Me.TB_ErrorPacketsCounter1.Name = "TB_ErrorPacketsCounter1"
        Me.TB_ErrorPacketsCounter1.Size = New System.Drawing.Size(47, 22)
        Me.TB_ErrorPacketsCounter1.TabIndex = 12
        Me.TB_ErrorPacketsCounter1.Text = "0"
        '
        'TB_Pps1
        '
        Me.TB_Pps1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Pps1.Enabled = False
        Me.TB_Pps1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_Pps1.Location = New System.Drawing.Point(194, 193)
        Me.TB_Pps1.Name = "TB_Pps1"
        Me.TB_Pps1.Size = New System.Drawing.Size(47, 22)
        Me.TB_Pps1.TabIndex = 10
        Me.TB_Pps1.Text = "0"
        '
        'TB_Time1
        '
        Me.TB_Time1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Time1.Enabled = False
        Me.TB_Time1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_Time1.Location = New System.Drawing.Point(194, 165)
        Me.TB_Time1.Name = "TB_Time1"
        Me.TB_Time1.Size = New System.Drawing.Size(47, 22)
        Me.TB_Time1.TabIndex = 7
        Me.TB_Time1.Text = "0"
        '
        'TB_DataPacketsCounter1
        '
        Me.TB_DataPacketsCounter1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_DataPacketsCounter1.Enabled = False
        Me.TB_DataPacketsCounter1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_DataPacketsCounter1.Location = New System.Drawing.Point(194, 82)
        Me.TB_DataPacketsCounter1.Name = "TB_DataPacketsCounter1"
        Me.TB_DataPacketsCounter1.Size = New System.Drawing.Size(47, 22)
        Me.TB_DataPacketsCounter1.TabIndex = 4
        Me.TB_DataPacketsCounter1.Text = "0"
        '
        'CmbInst
        '
        Me.CmbInst.FormattingEnabled = True
        Me.CmbInst.Items.AddRange(New Object() {" "})
        Me.CmbInst.Location = New System.Drawing.Point(72, 60)
        Me.CmbInst.Name = "CmbInst"
        Me.CmbInst.Size = New System.Drawing.Size(38, 21)
        Me.CmbInst.TabIndex = 34
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 62)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 14)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Instance:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStop
        '
        Me.btnStop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnStop.Location = New System.Drawing.Point(9, 181)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(114, SpecialPacketSize)
        Me.btnStop.TabIndex = 15
        Me.btnStop.Text = "Stop"
        '
        'btnClearLog
        '
        Me.btnClearLog.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnClearLog.Location = New System.Drawing.Point(17, 227)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 25)
        Me.btnClearLog.TabIndex = 26
        Me.btnClearLog.Text = "Clear Log"
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'AN0Panel
        '
        Me.AN0Panel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.AN0Panel.Location = New System.Drawing.Point(130, 19)
        Me.AN0Panel.Name = "AN0Panel"
        Me.AN0Panel.Size = New System.Drawing.Size(0, 22)
        Me.AN0Panel.TabIndex = 25
        '
        'AN1Panel
        '
        Me.AN1Panel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.AN1Panel.Location = New System.Drawing.Point(128, 57)
        Me.AN1Panel.Name = "AN1Panel"
        Me.AN1Panel.Size = New System.Drawing.Size(0, 22)
        Me.AN1Panel.TabIndex = SpecialPacketSize
        '
        'TB_AN1
        '
        Me.TB_AN1.BackColor = System.Drawing.SystemColors.Info
        Me.TB_AN1.Enabled = False
        Me.TB_AN1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_AN1.Location = New System.Drawing.Point(48, 47)
        Me.TB_AN1.Name = "TB_AN1"
        Me.TB_AN1.Size = New System.Drawing.Size(68, 22)
        Me.TB_AN1.TabIndex = 23
        '
        'TB_AN0
        '
        Me.TB_AN0.BackColor = System.Drawing.SystemColors.Info
        Me.TB_AN0.Enabled = False
        Me.TB_AN0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TB_AN0.Location = New System.Drawing.Point(48, 19)
        Me.TB_AN0.Name = "TB_AN0"
        Me.TB_AN0.Size = New System.Drawing.Size(68, 22)
        Me.TB_AN0.TabIndex = 22
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(37, 16)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "LC2:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 16)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "LC1:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CsglView1
        '
        Me.CsglView1.Location = New System.Drawing.Point(6, 486)
        Me.CsglView1.Name = "CsglView1"
        Me.CsglView1.Size = New System.Drawing.Size(172, 150)
        Me.CsglView1.TabIndex = 27
        Me.CsglView1.Text = "CsglView1"
        '
        'btnGetPicVersion
        '
        Me.btnGetPicVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnGetPicVersion.Location = New System.Drawing.Point(6, 19)
        Me.btnGetPicVersion.Name = "btnGetPicVersion"
        Me.btnGetPicVersion.Size = New System.Drawing.Size(113, 39)
        Me.btnGetPicVersion.TabIndex = 16
        Me.btnGetPicVersion.Text = "Get SW Ver. and HW Serial Num"
        '
        'btnSensorsSoftwareDownload
        '
        Me.btnSensorsSoftwareDownload.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSensorsSoftwareDownload.Location = New System.Drawing.Point(8, 19)
        Me.btnSensorsSoftwareDownload.Name = "btnSensorsSoftwareDownload"
        Me.btnSensorsSoftwareDownload.Size = New System.Drawing.Size(113, 38)
        Me.btnSensorsSoftwareDownload.TabIndex = 17
        Me.btnSensorsSoftwareDownload.Text = "Download Sensors Software"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbDigitalGyro)
        Me.GroupBox2.Controls.Add(Me.rbAccelerometer)
        Me.GroupBox2.Controls.Add(Me.rbMagnetometer)
        Me.GroupBox2.Controls.Add(Me.btnReadI2cReg)
        Me.GroupBox2.Controls.Add(Me.btnWriteI2cReg)
        Me.GroupBox2.Controls.Add(Me.btnReadData)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.textWriteData)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.textWriteAddr)
        Me.GroupBox2.Controls.Add(Me.btnWriteData)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(397, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 134)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Read/Write Registers"
        '
        'rbDigitalGyro
        '
        Me.rbDigitalGyro.AutoSize = True
        Me.rbDigitalGyro.Location = New System.Drawing.Point(162, 109)
        Me.rbDigitalGyro.Name = "rbDigitalGyro"
        Me.rbDigitalGyro.Size = New System.Drawing.Size(79, 17)
        Me.rbDigitalGyro.TabIndex = 29
        Me.rbDigitalGyro.TabStop = True
        Me.rbDigitalGyro.Text = "Digital Gyro"
        Me.rbDigitalGyro.UseVisualStyleBackColor = True
        '
        'rbAccelerometer
        '
        Me.rbAccelerometer.AutoSize = True
        Me.rbAccelerometer.Location = New System.Drawing.Point(162, 92)
        Me.rbAccelerometer.Name = "rbAccelerometer"
        Me.rbAccelerometer.Size = New System.Drawing.Size(93, 17)
        Me.rbAccelerometer.TabIndex = 28
        Me.rbAccelerometer.TabStop = True
        Me.rbAccelerometer.Text = "Accelerometer"
        Me.rbAccelerometer.UseVisualStyleBackColor = True
        '
        'rbMagnetometer
        '
        Me.rbMagnetometer.AutoSize = True
        Me.rbMagnetometer.Location = New System.Drawing.Point(162, 75)
        Me.rbMagnetometer.Name = "rbMagnetometer"
        Me.rbMagnetometer.Size = New System.Drawing.Size(93, 17)
        Me.rbMagnetometer.TabIndex = 28
        Me.rbMagnetometer.TabStop = True
        Me.rbMagnetometer.Text = "Magnetometer"
        Me.rbMagnetometer.UseVisualStyleBackColor = True
        '
        'btnReadI2cReg
        '
        Me.btnReadI2cReg.Location = New System.Drawing.Point(17, 101)
        Me.btnReadI2cReg.Name = "btnReadI2cReg"
        Me.btnReadI2cReg.Size = New System.Drawing.Size(141, 23)
        Me.btnReadI2cReg.TabIndex = 27
        Me.btnReadI2cReg.Text = "Read I²C Data"
        Me.btnReadI2cReg.UseVisualStyleBackColor = True
        '
        'btnWriteI2cReg
        '
        Me.btnWriteI2cReg.Location = New System.Drawing.Point(17, 72)
        Me.btnWriteI2cReg.Name = "btnWriteI2cReg"
        Me.btnWriteI2cReg.Size = New System.Drawing.Size(141, 23)
        Me.btnWriteI2cReg.TabIndex = 26
        Me.btnWriteI2cReg.Text = "Write I²C Data"
        Me.btnWriteI2cReg.UseVisualStyleBackColor = True
        '
        'btnReadData
        '
        Me.btnReadData.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnReadData.Location = New System.Drawing.Point(17, 45)
        Me.btnReadData.Name = "btnReadData"
        Me.btnReadData.Size = New System.Drawing.Size(141, 23)
        Me.btnReadData.TabIndex = 25
        Me.btnReadData.Text = "Read Sensors Data"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(179, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Data:"
        '
        'textWriteData
        '
        Me.textWriteData.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textWriteData.Location = New System.Drawing.Point(218, PacketData9DOFSize)
        Me.textWriteData.MaxLength = 2
        Me.textWriteData.Name = "textWriteData"
        Me.textWriteData.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.textWriteData.TabIndex = 22
        Me.textWriteData.Text = "00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(240, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = SpecialPacketSize
        Me.Label9.Text = "H"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(164, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Address:"
        '
        'textWriteAddr
        '
        Me.textWriteAddr.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textWriteAddr.Location = New System.Drawing.Point(218, SpecialPacketSize)
        Me.textWriteAddr.MaxLength = 2
        Me.textWriteAddr.Name = "textWriteAddr"
        Me.textWriteAddr.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.textWriteAddr.TabIndex = 19
        Me.textWriteAddr.Text = "00"
        '
        'btnWriteData
        '
        Me.btnWriteData.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnWriteData.Location = New System.Drawing.Point(15, 19)
        Me.btnWriteData.Name = "btnWriteData"
        Me.btnWriteData.Size = New System.Drawing.Size(143, 23)
        Me.btnWriteData.TabIndex = 18
        Me.btnWriteData.Text = "Write Sensors Data"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(240, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "H"
        '
        'btnGetSROMID
        '
        Me.btnGetSROMID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnGetSROMID.Location = New System.Drawing.Point(134, 19)
        Me.btnGetSROMID.Name = "btnGetSROMID"
        Me.btnGetSROMID.Size = New System.Drawing.Size(113, 39)
        Me.btnGetSROMID.TabIndex = 29
        Me.btnGetSROMID.Text = "Get Sensors SROM ID"
        '
        'chkLed1
        '
        Me.chkLed1.AutoSize = True
        Me.chkLed1.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkLed1.Location = New System.Drawing.Point(10, 23)
        Me.chkLed1.Name = "chkLed1"
        Me.chkLed1.Size = New System.Drawing.Size(17, 31)
        Me.chkLed1.TabIndex = 30
        Me.chkLed1.Text = "1"
        Me.chkLed1.UseVisualStyleBackColor = True
        '
        'chkLed2
        '
        Me.chkLed2.AutoSize = True
        Me.chkLed2.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkLed2.Location = New System.Drawing.Point(36, 23)
        Me.chkLed2.Name = "chkLed2"
        Me.chkLed2.Size = New System.Drawing.Size(17, 31)
        Me.chkLed2.TabIndex = 31
        Me.chkLed2.Text = "2"
        Me.chkLed2.UseVisualStyleBackColor = True
        '
        'chkLed3
        '
        Me.chkLed3.AutoSize = True
        Me.chkLed3.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkLed3.Location = New System.Drawing.Point(62, 23)
        Me.chkLed3.Name = "chkLed3"
        Me.chkLed3.Size = New System.Drawing.Size(17, 31)
        Me.chkLed3.TabIndex = 32
        Me.chkLed3.Text = "3"
        Me.chkLed3.UseVisualStyleBackColor = True
        '
        'chkLed4
        '
        Me.chkLed4.AutoSize = True
        Me.chkLed4.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkLed4.Location = New System.Drawing.Point(88, 23)
        Me.chkLed4.Name = "chkLed4"
        Me.chkLed4.Size = New System.Drawing.Size(17, 31)
        Me.chkLed4.TabIndex = 33
        Me.chkLed4.Text = "4"
        Me.chkLed4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkLed6)
        Me.GroupBox3.Controls.Add(Me.chkLed5)
        Me.GroupBox3.Controls.Add(Me.chkLed4)
        Me.GroupBox3.Controls.Add(Me.chkLed2)
        Me.GroupBox3.Controls.Add(Me.chkLed3)
        Me.GroupBox3.Controls.Add(Me.chkLed1)
        Me.GroupBox3.Location = New System.Drawing.Point(397, 287)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(163, 60)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "LED Controls"
        '
        'chkLed6
        '
        Me.chkLed6.AutoSize = True
        Me.chkLed6.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkLed6.Location = New System.Drawing.Point(141, 23)
        Me.chkLed6.Name = "chkLed6"
        Me.chkLed6.Size = New System.Drawing.Size(17, 31)
        Me.chkLed6.TabIndex = 35
        Me.chkLed6.Text = "6"
        Me.chkLed6.UseVisualStyleBackColor = True
        '
        'chkLed5
        '
        Me.chkLed5.AutoSize = True
        Me.chkLed5.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkLed5.Location = New System.Drawing.Point(114, 23)
        Me.chkLed5.Name = "chkLed5"
        Me.chkLed5.Size = New System.Drawing.Size(17, 31)
        Me.chkLed5.TabIndex = 34
        Me.chkLed5.Text = "5"
        Me.chkLed5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnGetSROMID)
        Me.GroupBox4.Controls.Add(Me.btnGetPicVersion)
        Me.GroupBox4.Location = New System.Drawing.Point(397, 150)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(257, 65)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Get Software Versions"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btInitSensors)
        Me.GroupBox5.Controls.Add(Me.btnSensorsSoftwareDownload)
        Me.GroupBox5.Location = New System.Drawing.Point(398, 221)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(257, 64)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Download"
        '
        'btInitSensors
        '
        Me.btInitSensors.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btInitSensors.Location = New System.Drawing.Point(133, 19)
        Me.btInitSensors.Name = "btInitSensors"
        Me.btInitSensors.Size = New System.Drawing.Size(113, 38)
        Me.btInitSensors.TabIndex = 18
        Me.btInitSensors.Text = "Init Sensors"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "LED Fault:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Overflow:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "Other Error:"
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox16.Location = New System.Drawing.Point(208, 59)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox16.TabIndex = 56
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox15.Location = New System.Drawing.Point(189, 59)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox15.TabIndex = 55
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox14.Location = New System.Drawing.Point(170, 59)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox14.TabIndex = PacketSize
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox13.Location = New System.Drawing.Point(151, 59)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 53
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox11.Location = New System.Drawing.Point(113, 59)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox11.TabIndex = 51
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox12.Location = New System.Drawing.Point(132, 59)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 52
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox10.Location = New System.Drawing.Point(95, 59)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = PacketData9DOFSize
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.CheckBox36)
        Me.GroupBox6.Controls.Add(Me.CheckBox22)
        Me.GroupBox6.Controls.Add(Me.CheckBox35)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.CheckBox34)
        Me.GroupBox6.Controls.Add(Me.CheckBox10)
        Me.GroupBox6.Controls.Add(Me.CheckBox33)
        Me.GroupBox6.Controls.Add(Me.CheckBox12)
        Me.GroupBox6.Controls.Add(Me.CheckBox31)
        Me.GroupBox6.Controls.Add(Me.CheckBox11)
        Me.GroupBox6.Controls.Add(Me.CheckBox32)
        Me.GroupBox6.Controls.Add(Me.CheckBox13)
        Me.GroupBox6.Controls.Add(Me.CheckBox30)
        Me.GroupBox6.Controls.Add(Me.CheckBox14)
        Me.GroupBox6.Controls.Add(Me.CheckBox26)
        Me.GroupBox6.Controls.Add(Me.CheckBox15)
        Me.GroupBox6.Controls.Add(Me.CheckBox25)
        Me.GroupBox6.Controls.Add(Me.CheckBox16)
        Me.GroupBox6.Controls.Add(Me.CheckBox24)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.CheckBox23)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.CheckBox21)
        Me.GroupBox6.Controls.Add(Me.CheckBox20)
        Me.GroupBox6.Location = New System.Drawing.Point(395, 419)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(260, 96)
        Me.GroupBox6.TabIndex = 58
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Errors"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(207, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 79
        Me.Label19.Text = "7"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(170, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 78
        Me.Label16.Text = "5"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(188, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 77
        Me.Label17.Text = "6"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(151, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 76
        Me.Label18.Text = "4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(114, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(132, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "3"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(95, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "1"
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox36.Location = New System.Drawing.Point(208, 19)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox36.TabIndex = 72
        Me.CheckBox36.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox22.Location = New System.Drawing.Point(132, 39)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox22.TabIndex = 61
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox35.Location = New System.Drawing.Point(189, 19)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox35.TabIndex = 71
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox34.Location = New System.Drawing.Point(170, 19)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox34.TabIndex = 70
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'CheckBox33
        '
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox33.Location = New System.Drawing.Point(151, 19)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox33.TabIndex = 69
        Me.CheckBox33.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox31.Location = New System.Drawing.Point(113, 19)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox31.TabIndex = 67
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox32.Location = New System.Drawing.Point(132, 19)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox32.TabIndex = 68
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox30.Location = New System.Drawing.Point(95, 19)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox30.TabIndex = 66
        Me.CheckBox30.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox26.Location = New System.Drawing.Point(208, 39)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox26.TabIndex = 65
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox25.Location = New System.Drawing.Point(189, 39)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox25.TabIndex = 64
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox24.Location = New System.Drawing.Point(170, 39)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox24.TabIndex = 63
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox23.Location = New System.Drawing.Point(151, 39)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox23.TabIndex = 62
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox21.Location = New System.Drawing.Point(113, 39)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox21.TabIndex = 60
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox20.Location = New System.Drawing.Point(95, 39)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox20.TabIndex = 59
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'btnTestFlash
        '
        Me.btnTestFlash.Location = New System.Drawing.Point(136, 15)
        Me.btnTestFlash.Name = "btnTestFlash"
        Me.btnTestFlash.Size = New System.Drawing.Size(113, 36)
        Me.btnTestFlash.TabIndex = 59
        Me.btnTestFlash.Text = "Run Test"
        Me.btnTestFlash.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.btnTestFlash)
        Me.GroupBox7.Controls.Add(Me.TB_FlashPage)
        Me.GroupBox7.Location = New System.Drawing.Point(396, 353)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(259, 62)
        Me.GroupBox7.TabIndex = 34
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "FLASH Verify"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Page (0..15):"
        '
        'TB_FlashPage
        '
        Me.TB_FlashPage.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_FlashPage.Location = New System.Drawing.Point(90, 20)
        Me.TB_FlashPage.MaxLength = 2
        Me.TB_FlashPage.Name = "TB_FlashPage"
        Me.TB_FlashPage.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TB_FlashPage.TabIndex = 26
        Me.TB_FlashPage.Text = "00"
        '
        'tmrAutoConnect
        '
        Me.tmrAutoConnect.Enabled = True
        Me.tmrAutoConnect.Interval = 1000.0R
        Me.tmrAutoConnect.SynchronizingObject = Me
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label234.Location = New System.Drawing.Point(310, 16)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(48, 14)
        Me.Label234.TabIndex = 19
        Me.Label234.Text = "Devices"
        Me.Label234.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBootloader
        '
        Me.grpBootloader.Controls.Add(Me.lblDLProcess)
        Me.grpBootloader.Controls.Add(LoadFWFile)
        Me.grpBootloader.Controls.Add(Me.Label26)
        Me.grpBootloader.Controls.Add(Me.TextBoxEncFname)
        Me.grpBootloader.Controls.Add(Me.Label25)
        Me.grpBootloader.Controls.Add(Me.ProgressBar1)
        Me.grpBootloader.Controls.Add(Me.btnEncrypt)
        Me.grpBootloader.Controls.Add(Me.btnBootLoader)
        Me.grpBootloader.Location = New System.Drawing.Point(397, 606)
        Me.grpBootloader.Name = "grpBootloader"
        Me.grpBootloader.Size = New System.Drawing.Size(259, 155)
        Me.grpBootloader.TabIndex = 59
        Me.grpBootloader.TabStop = False
        Me.grpBootloader.Text = "Bootloader"
        '
        'lblDLProcess
        '
        Me.lblDLProcess.AutoSize = True
        Me.lblDLProcess.Location = New System.Drawing.Point(11, 167)
        Me.lblDLProcess.Name = "lblDLProcess"
        Me.lblDLProcess.Size = New System.Drawing.Size(0, 13)
        Me.lblDLProcess.TabIndex = 67
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 65
        Me.Label26.Text = "Firmware File:"
        '
        'TextBoxEncFname
        '
        Me.TextBoxEncFname.AcceptsReturn = True
        Me.TextBoxEncFname.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TextBoxEncFname.Location = New System.Drawing.Point(13, 75)
        Me.TextBoxEncFname.Name = "TextBoxEncFname"
        Me.TextBoxEncFname.Size = New System.Drawing.Size(235, 21)
        Me.TextBoxEncFname.TabIndex = 64
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 97)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 13)
        Me.Label25.TabIndex = 63
        Me.Label25.Text = "Downloading  Progress:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 113)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(235, 23)
        Me.ProgressBar1.TabIndex = 62
        Me.ProgressBar1.UseWaitCursor = True
        '
        'btnEncrypt
        '
        Me.btnEncrypt.Location = New System.Drawing.Point(11, 20)
        Me.btnEncrypt.Name = "btnEncrypt"
        Me.btnEncrypt.Size = New System.Drawing.Size(113, 26)
        Me.btnEncrypt.TabIndex = 61
        Me.btnEncrypt.Text = "Encrypt Hex File"
        Me.btnEncrypt.UseVisualStyleBackColor = True
        '
        'btnBootLoader
        '
        Me.btnBootLoader.Location = New System.Drawing.Point(138, 20)
        Me.btnBootLoader.Name = "btnBootLoader"
        Me.btnBootLoader.Size = New System.Drawing.Size(113, 26)
        Me.btnBootLoader.TabIndex = 3
        Me.btnBootLoader.Text = "Download FW"
        Me.btnBootLoader.UseVisualStyleBackColor = True
        '
        'OpenFD
        '
        Me.OpenFD.FileName = "Glove6bl.mfw"
        '
        'TB_X
        '
        Me.TB_X.LargeChange = 1
        Me.TB_X.Location = New System.Drawing.Point(47, 35)
        Me.TB_X.Maximum = 32768
        Me.TB_X.Minimum = -32768
        Me.TB_X.Name = "TB_X"
        Me.TB_X.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_X.Size = New System.Drawing.Size(45, 322)
        Me.TB_X.SmallChange = 10
        Me.TB_X.TabIndex = 60
        Me.TB_X.TickFrequency = 1000
        Me.TB_X.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CsglView1)
        Me.GroupBox8.Controls.Add(Me.Btn_ClrStat)
        Me.GroupBox8.Controls.Add(Me.Label27)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.LB_MinZ)
        Me.GroupBox8.Controls.Add(Me.LB_MinY)
        Me.GroupBox8.Controls.Add(Me.LB_MinX)
        Me.GroupBox8.Controls.Add(Me.LB_MaxZ)
        Me.GroupBox8.Controls.Add(Me.LB_MaxY)
        Me.GroupBox8.Controls.Add(Me.LB_MaxX)
        Me.GroupBox8.Controls.Add(Me.LB_g2)
        Me.GroupBox8.Controls.Add(Me.LB_g1)
        Me.GroupBox8.Controls.Add(Me.LB_SumG)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.LB_Z)
        Me.GroupBox8.Controls.Add(Me.LB_Y)
        Me.GroupBox8.Controls.Add(Me.LB_X)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.TB_Z)
        Me.GroupBox8.Controls.Add(Me.TB_Y)
        Me.GroupBox8.Controls.Add(Me.TB_X)
        Me.GroupBox8.Controls.Add(Me.TextBox1)
        Me.GroupBox8.Controls.Add(Me.Label28)
        Me.GroupBox8.Controls.Add(Me.TextBox2)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Location = New System.Drawing.Point(666, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(184, 642)
        Me.GroupBox8.TabIndex = 26
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Accelerometer (G)"
        '
        'Btn_ClrStat
        '
        Me.Btn_ClrStat.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Btn_ClrStat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Btn_ClrStat.Location = New System.Drawing.Point(136, 460)
        Me.Btn_ClrStat.Name = "Btn_ClrStat"
        Me.Btn_ClrStat.Size = New System.Drawing.Size(39, 23)
        Me.Btn_ClrStat.TabIndex = 79
        Me.Btn_ClrStat.Text = "Clr"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 409)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 13)
        Me.Label27.TabIndex = 78
        Me.Label27.Text = "Min:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 383)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "Max:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 396)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 76
        Me.Label35.Text = "Curr:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MinZ
        '
        Me.LB_MinZ.AutoSize = True
        Me.LB_MinZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MinZ.Location = New System.Drawing.Point(140, 407)
        Me.LB_MinZ.Name = "LB_MinZ"
        Me.LB_MinZ.Size = New System.Drawing.Size(31, 13)
        Me.LB_MinZ.TabIndex = 75
        Me.LB_MinZ.Text = "VALZ"
        Me.LB_MinZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MinY
        '
        Me.LB_MinY.AutoSize = True
        Me.LB_MinY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MinY.Location = New System.Drawing.Point(95, 408)
        Me.LB_MinY.Name = "LB_MinY"
        Me.LB_MinY.Size = New System.Drawing.Size(31, 13)
        Me.LB_MinY.TabIndex = 74
        Me.LB_MinY.Text = "VALY"
        Me.LB_MinY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MinX
        '
        Me.LB_MinX.AutoSize = True
        Me.LB_MinX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MinX.Location = New System.Drawing.Point(49, 407)
        Me.LB_MinX.Name = "LB_MinX"
        Me.LB_MinX.Size = New System.Drawing.Size(31, 13)
        Me.LB_MinX.TabIndex = 73
        Me.LB_MinX.Text = "VALX"
        Me.LB_MinX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MaxZ
        '
        Me.LB_MaxZ.AutoSize = True
        Me.LB_MaxZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MaxZ.Location = New System.Drawing.Point(140, 381)
        Me.LB_MaxZ.Name = "LB_MaxZ"
        Me.LB_MaxZ.Size = New System.Drawing.Size(31, 13)
        Me.LB_MaxZ.TabIndex = 72
        Me.LB_MaxZ.Text = "VALZ"
        Me.LB_MaxZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MaxY
        '
        Me.LB_MaxY.AutoSize = True
        Me.LB_MaxY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MaxY.Location = New System.Drawing.Point(95, 382)
        Me.LB_MaxY.Name = "LB_MaxY"
        Me.LB_MaxY.Size = New System.Drawing.Size(31, 13)
        Me.LB_MaxY.TabIndex = 71
        Me.LB_MaxY.Text = "VALY"
        Me.LB_MaxY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MaxX
        '
        Me.LB_MaxX.AutoSize = True
        Me.LB_MaxX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MaxX.Location = New System.Drawing.Point(49, 381)
        Me.LB_MaxX.Name = "LB_MaxX"
        Me.LB_MaxX.Size = New System.Drawing.Size(31, 13)
        Me.LB_MaxX.TabIndex = 70
        Me.LB_MaxX.Text = "VALX"
        Me.LB_MaxX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_g2
        '
        Me.LB_g2.AutoSize = True
        Me.LB_g2.Location = New System.Drawing.Point(101, 360)
        Me.LB_g2.Name = "LB_g2"
        Me.LB_g2.Size = New System.Drawing.Size(22, 13)
        Me.LB_g2.TabIndex = 69
        Me.LB_g2.Text = "-4g"
        '
        'LB_g1
        '
        Me.LB_g1.AutoSize = True
        Me.LB_g1.Location = New System.Drawing.Point(101, 26)
        Me.LB_g1.Name = "LB_g1"
        Me.LB_g1.Size = New System.Drawing.Size(19, 13)
        Me.LB_g1.TabIndex = 26
        Me.LB_g1.Text = "4g"
        '
        'LB_SumG
        '
        Me.LB_SumG.AutoSize = True
        Me.LB_SumG.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SumG.Location = New System.Drawing.Point(55, 447)
        Me.LB_SumG.Name = "LB_SumG"
        Me.LB_SumG.Size = New System.Drawing.Size(25, 13)
        Me.LB_SumG.TabIndex = 68
        Me.LB_SumG.Text = "000"
        Me.LB_SumG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 447)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 13)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "SUM (g):"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_Z
        '
        Me.LB_Z.AutoSize = True
        Me.LB_Z.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Z.Location = New System.Drawing.Point(140, 394)
        Me.LB_Z.Name = "LB_Z"
        Me.LB_Z.Size = New System.Drawing.Size(35, 13)
        Me.LB_Z.TabIndex = 66
        Me.LB_Z.Text = "VALZ"
        Me.LB_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_Y
        '
        Me.LB_Y.AutoSize = True
        Me.LB_Y.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Y.Location = New System.Drawing.Point(95, 395)
        Me.LB_Y.Name = "LB_Y"
        Me.LB_Y.Size = New System.Drawing.Size(35, 13)
        Me.LB_Y.TabIndex = 65
        Me.LB_Y.Text = "VALY"
        Me.LB_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_X
        '
        Me.LB_X.AutoSize = True
        Me.LB_X.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_X.Location = New System.Drawing.Point(49, 394)
        Me.LB_X.Name = "LB_X"
        Me.LB_X.Size = New System.Drawing.Size(35, 13)
        Me.LB_X.TabIndex = 27
        Me.LB_X.Text = "VALX"
        Me.LB_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label33.Location = New System.Drawing.Point(150, 426)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 13)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "Z"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label32.Location = New System.Drawing.Point(106, 426)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(15, 13)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "Y"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label31.Location = New System.Drawing.Point(60, 426)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 13)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "X"
        '
        'TB_Z
        '
        Me.TB_Z.LargeChange = 1
        Me.TB_Z.Location = New System.Drawing.Point(137, 35)
        Me.TB_Z.Maximum = 32768
        Me.TB_Z.Minimum = -32768
        Me.TB_Z.Name = "TB_Z"
        Me.TB_Z.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_Z.Size = New System.Drawing.Size(45, 322)
        Me.TB_Z.SmallChange = 10
        Me.TB_Z.TabIndex = 62
        Me.TB_Z.TickFrequency = 1000
        Me.TB_Z.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_Y
        '
        Me.TB_Y.LargeChange = 1
        Me.TB_Y.Location = New System.Drawing.Point(92, 35)
        Me.TB_Y.Maximum = 32768
        Me.TB_Y.Minimum = -32768
        Me.TB_Y.Name = "TB_Y"
        Me.TB_Y.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_Y.Size = New System.Drawing.Size(45, 322)
        Me.TB_Y.SmallChange = 10
        Me.TB_Y.TabIndex = 61
        Me.TB_Y.TickFrequency = 1000
        Me.TB_Y.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(202, 74)
        Me.TextBox1.MaxLength = 2
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TextBox1.TabIndex = 22
        Me.TextBox1.Text = "00"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(224, 77)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(15, 13)
        Me.Label28.TabIndex = SpecialPacketSize
        Me.Label28.Text = "H"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(202, 48)
        Me.TextBox2.MaxLength = 2
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TextBox2.TabIndex = 19
        Me.TextBox2.Text = "00"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(224, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = "H"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.LB_SumMAG)
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.BtnMagClrStat)
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.Label43)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_MinZ)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_MinY)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_MinX)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_MaxZ)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_MaxY)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_MaxX)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_Z)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_Y)
        Me.GroupBox9.Controls.Add(Me.LB_MAG_X)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.Label59)
        Me.GroupBox9.Controls.Add(Me.TB_MAG_Z)
        Me.GroupBox9.Controls.Add(Me.TB_MAG_Y)
        Me.GroupBox9.Controls.Add(Me.TB_MAG_X)
        Me.GroupBox9.Controls.Add(Me.TextBox3)
        Me.GroupBox9.Controls.Add(Me.Label60)
        Me.GroupBox9.Controls.Add(Me.TextBox4)
        Me.GroupBox9.Controls.Add(Me.Label61)
        Me.GroupBox9.Location = New System.Drawing.Point(856, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(184, 487)
        Me.GroupBox9.TabIndex = 81
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Magnetometer (Gauss)"
        '
        'LB_SumMAG
        '
        Me.LB_SumMAG.AutoSize = True
        Me.LB_SumMAG.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SumMAG.Location = New System.Drawing.Point(84, 458)
        Me.LB_SumMAG.Name = "LB_SumMAG"
        Me.LB_SumMAG.Size = New System.Drawing.Size(25, 13)
        Me.LB_SumMAG.TabIndex = 81
        Me.LB_SumMAG.Text = "000"
        Me.LB_SumMAG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 459)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(72, 13)
        Me.Label49.TabIndex = 80
        Me.Label49.Text = "SUM (Gauss):"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnMagClrStat
        '
        Me.BtnMagClrStat.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.BtnMagClrStat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.BtnMagClrStat.Location = New System.Drawing.Point(139, 454)
        Me.BtnMagClrStat.Name = "BtnMagClrStat"
        Me.BtnMagClrStat.Size = New System.Drawing.Size(39, 23)
        Me.BtnMagClrStat.TabIndex = 79
        Me.BtnMagClrStat.Text = "Clr"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 409)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 78
        Me.Label41.Text = "Min:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label42.Location = New System.Drawing.Point(6, 383)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(31, 13)
        Me.Label42.TabIndex = 77
        Me.Label42.Text = "Max:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label43.Location = New System.Drawing.Point(6, 396)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(34, 13)
        Me.Label43.TabIndex = 76
        Me.Label43.Text = "Curr:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_MinZ
        '
        Me.LB_MAG_MinZ.AutoSize = True
        Me.LB_MAG_MinZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_MinZ.Location = New System.Drawing.Point(140, 407)
        Me.LB_MAG_MinZ.Name = "LB_MAG_MinZ"
        Me.LB_MAG_MinZ.Size = New System.Drawing.Size(31, 13)
        Me.LB_MAG_MinZ.TabIndex = 75
        Me.LB_MAG_MinZ.Text = "VALZ"
        Me.LB_MAG_MinZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_MinY
        '
        Me.LB_MAG_MinY.AutoSize = True
        Me.LB_MAG_MinY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_MinY.Location = New System.Drawing.Point(95, 408)
        Me.LB_MAG_MinY.Name = "LB_MAG_MinY"
        Me.LB_MAG_MinY.Size = New System.Drawing.Size(31, 13)
        Me.LB_MAG_MinY.TabIndex = 74
        Me.LB_MAG_MinY.Text = "VALY"
        Me.LB_MAG_MinY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_MinX
        '
        Me.LB_MAG_MinX.AutoSize = True
        Me.LB_MAG_MinX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_MinX.Location = New System.Drawing.Point(49, 407)
        Me.LB_MAG_MinX.Name = "LB_MAG_MinX"
        Me.LB_MAG_MinX.Size = New System.Drawing.Size(31, 13)
        Me.LB_MAG_MinX.TabIndex = 73
        Me.LB_MAG_MinX.Text = "VALX"
        Me.LB_MAG_MinX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_MaxZ
        '
        Me.LB_MAG_MaxZ.AutoSize = True
        Me.LB_MAG_MaxZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_MaxZ.Location = New System.Drawing.Point(140, 381)
        Me.LB_MAG_MaxZ.Name = "LB_MAG_MaxZ"
        Me.LB_MAG_MaxZ.Size = New System.Drawing.Size(31, 13)
        Me.LB_MAG_MaxZ.TabIndex = 72
        Me.LB_MAG_MaxZ.Text = "VALZ"
        Me.LB_MAG_MaxZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_MaxY
        '
        Me.LB_MAG_MaxY.AutoSize = True
        Me.LB_MAG_MaxY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_MaxY.Location = New System.Drawing.Point(95, 382)
        Me.LB_MAG_MaxY.Name = "LB_MAG_MaxY"
        Me.LB_MAG_MaxY.Size = New System.Drawing.Size(31, 13)
        Me.LB_MAG_MaxY.TabIndex = 71
        Me.LB_MAG_MaxY.Text = "VALY"
        Me.LB_MAG_MaxY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_MaxX
        '
        Me.LB_MAG_MaxX.AutoSize = True
        Me.LB_MAG_MaxX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_MaxX.Location = New System.Drawing.Point(49, 381)
        Me.LB_MAG_MaxX.Name = "LB_MAG_MaxX"
        Me.LB_MAG_MaxX.Size = New System.Drawing.Size(31, 13)
        Me.LB_MAG_MaxX.TabIndex = 70
        Me.LB_MAG_MaxX.Text = "VALX"
        Me.LB_MAG_MaxX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_Z
        '
        Me.LB_MAG_Z.AutoSize = True
        Me.LB_MAG_Z.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_Z.Location = New System.Drawing.Point(140, 394)
        Me.LB_MAG_Z.Name = "LB_MAG_Z"
        Me.LB_MAG_Z.Size = New System.Drawing.Size(35, 13)
        Me.LB_MAG_Z.TabIndex = 66
        Me.LB_MAG_Z.Text = "VALZ"
        Me.LB_MAG_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_Y
        '
        Me.LB_MAG_Y.AutoSize = True
        Me.LB_MAG_Y.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_Y.Location = New System.Drawing.Point(95, 395)
        Me.LB_MAG_Y.Name = "LB_MAG_Y"
        Me.LB_MAG_Y.Size = New System.Drawing.Size(35, 13)
        Me.LB_MAG_Y.TabIndex = 65
        Me.LB_MAG_Y.Text = "VALY"
        Me.LB_MAG_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_MAG_X
        '
        Me.LB_MAG_X.AutoSize = True
        Me.LB_MAG_X.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_MAG_X.Location = New System.Drawing.Point(49, 394)
        Me.LB_MAG_X.Name = "LB_MAG_X"
        Me.LB_MAG_X.Size = New System.Drawing.Size(35, 13)
        Me.LB_MAG_X.TabIndex = 27
        Me.LB_MAG_X.Text = "VALX"
        Me.LB_MAG_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label57.Location = New System.Drawing.Point(150, 426)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 13)
        Me.Label57.TabIndex = 64
        Me.Label57.Text = "Z"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label58.Location = New System.Drawing.Point(106, 426)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(15, 13)
        Me.Label58.TabIndex = 63
        Me.Label58.Text = "Y"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label59.Location = New System.Drawing.Point(60, 426)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(15, 13)
        Me.Label59.TabIndex = 26
        Me.Label59.Text = "X"
        '
        'TB_MAG_Z
        '
        Me.TB_MAG_Z.LargeChange = 1
        Me.TB_MAG_Z.Location = New System.Drawing.Point(137, 35)
        Me.TB_MAG_Z.Maximum = 32768
        Me.TB_MAG_Z.Minimum = -32768
        Me.TB_MAG_Z.Name = "TB_MAG_Z"
        Me.TB_MAG_Z.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_MAG_Z.Size = New System.Drawing.Size(45, 322)
        Me.TB_MAG_Z.SmallChange = 10
        Me.TB_MAG_Z.TabIndex = 62
        Me.TB_MAG_Z.TickFrequency = 1000
        Me.TB_MAG_Z.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_MAG_Y
        '
        Me.TB_MAG_Y.LargeChange = 1
        Me.TB_MAG_Y.Location = New System.Drawing.Point(92, 35)
        Me.TB_MAG_Y.Maximum = 32768
        Me.TB_MAG_Y.Minimum = -32768
        Me.TB_MAG_Y.Name = "TB_MAG_Y"
        Me.TB_MAG_Y.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_MAG_Y.Size = New System.Drawing.Size(45, 322)
        Me.TB_MAG_Y.SmallChange = 10
        Me.TB_MAG_Y.TabIndex = 61
        Me.TB_MAG_Y.TickFrequency = 1000
        Me.TB_MAG_Y.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_MAG_X
        '
        Me.TB_MAG_X.LargeChange = 1
        Me.TB_MAG_X.Location = New System.Drawing.Point(47, 35)
        Me.TB_MAG_X.Maximum = 32768
        Me.TB_MAG_X.Minimum = -32768
        Me.TB_MAG_X.Name = "TB_MAG_X"
        Me.TB_MAG_X.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_MAG_X.Size = New System.Drawing.Size(45, 322)
        Me.TB_MAG_X.SmallChange = 10
        Me.TB_MAG_X.TabIndex = 60
        Me.TB_MAG_X.TickFrequency = 1000
        Me.TB_MAG_X.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(202, 74)
        Me.TextBox3.MaxLength = 2
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TextBox3.TabIndex = 22
        Me.TextBox3.Text = "00"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(224, 77)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(15, 13)
        Me.Label60.TabIndex = SpecialPacketSize
        Me.Label60.Text = "H"
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(202, 48)
        Me.TextBox4.MaxLength = 2
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TextBox4.TabIndex = 19
        Me.TextBox4.Text = "00"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(224, 51)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(15, 13)
        Me.Label61.TabIndex = 21
        Me.Label61.Text = "H"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TBTemp)
        Me.GroupBox10.Controls.Add(Me.Label77)
        Me.GroupBox10.Controls.Add(Me.TBStatus)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.Label38)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_V_Z)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_V_Y)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_V_X)
        Me.GroupBox10.Controls.Add(Me.BtnGyroClrStat)
        Me.GroupBox10.Controls.Add(Me.Label44)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_MinZ)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_MinY)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_MinX)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_MaxZ)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_MaxY)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_MaxX)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_Z)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_Y)
        Me.GroupBox10.Controls.Add(Me.LB_GYRO_X)
        Me.GroupBox10.Controls.Add(Me.Label56)
        Me.GroupBox10.Controls.Add(Me.Label62)
        Me.GroupBox10.Controls.Add(Me.Label63)
        Me.GroupBox10.Controls.Add(Me.TB_GYRO_Z)
        Me.GroupBox10.Controls.Add(Me.TB_GYRO_Y)
        Me.GroupBox10.Controls.Add(Me.TB_GYRO_X)
        Me.GroupBox10.Controls.Add(Me.TextBox5)
        Me.GroupBox10.Controls.Add(Me.Label64)
        Me.GroupBox10.Controls.Add(Me.TextBox6)
        Me.GroupBox10.Controls.Add(Me.Label65)
        Me.GroupBox10.Location = New System.Drawing.Point(1046, 12)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(184, 487)
        Me.GroupBox10.TabIndex = 82
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Gyro (Radians/Sec)"
        '
        'TBTemp
        '
        Me.TBTemp.BackColor = System.Drawing.SystemColors.Info
        Me.TBTemp.Enabled = False
        Me.TBTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TBTemp.Location = New System.Drawing.Point(61, 462)
        Me.TBTemp.Name = "TBTemp"
        Me.TBTemp.Size = New System.Drawing.Size(44, 22)
        Me.TBTemp.TabIndex = 85
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label77.Location = New System.Drawing.Point(-3, 464)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(58, 16)
        Me.Label77.TabIndex = 84
        Me.Label77.Text = "Temp:"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBStatus
        '
        Me.TBStatus.BackColor = System.Drawing.SystemColors.Info
        Me.TBStatus.Enabled = False
        Me.TBStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TBStatus.Location = New System.Drawing.Point(61, 442)
        Me.TBStatus.Name = "TBStatus"
        Me.TBStatus.Size = New System.Drawing.Size(44, 22)
        Me.TBStatus.TabIndex = 27
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label47.Location = New System.Drawing.Point(-3, 444)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 16)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "Status:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label38.Location = New System.Drawing.Point(3, 363)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(47, 13)
        Me.Label38.TabIndex = 83
        Me.Label38.Text = "AD(mV):"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_V_Z
        '
        Me.LB_GYRO_V_Z.AutoSize = True
        Me.LB_GYRO_V_Z.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_V_Z.Location = New System.Drawing.Point(138, 364)
        Me.LB_GYRO_V_Z.Name = "LB_GYRO_V_Z"
        Me.LB_GYRO_V_Z.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_V_Z.TabIndex = 82
        Me.LB_GYRO_V_Z.Text = "VALZ"
        Me.LB_GYRO_V_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_V_Y
        '
        Me.LB_GYRO_V_Y.AutoSize = True
        Me.LB_GYRO_V_Y.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_V_Y.Location = New System.Drawing.Point(93, 364)
        Me.LB_GYRO_V_Y.Name = "LB_GYRO_V_Y"
        Me.LB_GYRO_V_Y.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_V_Y.TabIndex = 81
        Me.LB_GYRO_V_Y.Text = "VALY"
        Me.LB_GYRO_V_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_V_X
        '
        Me.LB_GYRO_V_X.AutoSize = True
        Me.LB_GYRO_V_X.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_V_X.Location = New System.Drawing.Point(47, 363)
        Me.LB_GYRO_V_X.Name = "LB_GYRO_V_X"
        Me.LB_GYRO_V_X.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_V_X.TabIndex = 80
        Me.LB_GYRO_V_X.Text = "VALX"
        Me.LB_GYRO_V_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnGyroClrStat
        '
        Me.BtnGyroClrStat.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.BtnGyroClrStat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.BtnGyroClrStat.Location = New System.Drawing.Point(134, 454)
        Me.BtnGyroClrStat.Name = "BtnGyroClrStat"
        Me.BtnGyroClrStat.Size = New System.Drawing.Size(39, 23)
        Me.BtnGyroClrStat.TabIndex = 79
        Me.BtnGyroClrStat.Text = "Clr"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label44.Location = New System.Drawing.Point(4, 410)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 13)
        Me.Label44.TabIndex = 78
        Me.Label44.Text = "Min:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 384)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(31, 13)
        Me.Label45.TabIndex = 77
        Me.Label45.Text = "Max:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label46.Location = New System.Drawing.Point(4, 397)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(34, 13)
        Me.Label46.TabIndex = 76
        Me.Label46.Text = "Curr:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_MinZ
        '
        Me.LB_GYRO_MinZ.AutoSize = True
        Me.LB_GYRO_MinZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_MinZ.Location = New System.Drawing.Point(138, 408)
        Me.LB_GYRO_MinZ.Name = "LB_GYRO_MinZ"
        Me.LB_GYRO_MinZ.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_MinZ.TabIndex = 75
        Me.LB_GYRO_MinZ.Text = "VALZ"
        Me.LB_GYRO_MinZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_MinY
        '
        Me.LB_GYRO_MinY.AutoSize = True
        Me.LB_GYRO_MinY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_MinY.Location = New System.Drawing.Point(93, 409)
        Me.LB_GYRO_MinY.Name = "LB_GYRO_MinY"
        Me.LB_GYRO_MinY.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_MinY.TabIndex = 74
        Me.LB_GYRO_MinY.Text = "VALY"
        Me.LB_GYRO_MinY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_MinX
        '
        Me.LB_GYRO_MinX.AutoSize = True
        Me.LB_GYRO_MinX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_MinX.Location = New System.Drawing.Point(47, 408)
        Me.LB_GYRO_MinX.Name = "LB_GYRO_MinX"
        Me.LB_GYRO_MinX.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_MinX.TabIndex = 73
        Me.LB_GYRO_MinX.Text = "VALX"
        Me.LB_GYRO_MinX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_MaxZ
        '
        Me.LB_GYRO_MaxZ.AutoSize = True
        Me.LB_GYRO_MaxZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_MaxZ.Location = New System.Drawing.Point(138, 382)
        Me.LB_GYRO_MaxZ.Name = "LB_GYRO_MaxZ"
        Me.LB_GYRO_MaxZ.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_MaxZ.TabIndex = 72
        Me.LB_GYRO_MaxZ.Text = "VALZ"
        Me.LB_GYRO_MaxZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_MaxY
        '
        Me.LB_GYRO_MaxY.AutoSize = True
        Me.LB_GYRO_MaxY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_MaxY.Location = New System.Drawing.Point(93, 383)
        Me.LB_GYRO_MaxY.Name = "LB_GYRO_MaxY"
        Me.LB_GYRO_MaxY.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_MaxY.TabIndex = 71
        Me.LB_GYRO_MaxY.Text = "VALY"
        Me.LB_GYRO_MaxY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_MaxX
        '
        Me.LB_GYRO_MaxX.AutoSize = True
        Me.LB_GYRO_MaxX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_MaxX.Location = New System.Drawing.Point(47, 382)
        Me.LB_GYRO_MaxX.Name = "LB_GYRO_MaxX"
        Me.LB_GYRO_MaxX.Size = New System.Drawing.Size(31, 13)
        Me.LB_GYRO_MaxX.TabIndex = 70
        Me.LB_GYRO_MaxX.Text = "VALX"
        Me.LB_GYRO_MaxX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_Z
        '
        Me.LB_GYRO_Z.AutoSize = True
        Me.LB_GYRO_Z.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_Z.Location = New System.Drawing.Point(138, 395)
        Me.LB_GYRO_Z.Name = "LB_GYRO_Z"
        Me.LB_GYRO_Z.Size = New System.Drawing.Size(35, 13)
        Me.LB_GYRO_Z.TabIndex = 66
        Me.LB_GYRO_Z.Text = "VALZ"
        Me.LB_GYRO_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_Y
        '
        Me.LB_GYRO_Y.AutoSize = True
        Me.LB_GYRO_Y.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_Y.Location = New System.Drawing.Point(93, 396)
        Me.LB_GYRO_Y.Name = "LB_GYRO_Y"
        Me.LB_GYRO_Y.Size = New System.Drawing.Size(35, 13)
        Me.LB_GYRO_Y.TabIndex = 65
        Me.LB_GYRO_Y.Text = "VALY"
        Me.LB_GYRO_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_GYRO_X
        '
        Me.LB_GYRO_X.AutoSize = True
        Me.LB_GYRO_X.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_GYRO_X.Location = New System.Drawing.Point(47, 395)
        Me.LB_GYRO_X.Name = "LB_GYRO_X"
        Me.LB_GYRO_X.Size = New System.Drawing.Size(35, 13)
        Me.LB_GYRO_X.TabIndex = 27
        Me.LB_GYRO_X.Text = "VALX"
        Me.LB_GYRO_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label56.Location = New System.Drawing.Point(148, 427)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(15, 13)
        Me.Label56.TabIndex = 64
        Me.Label56.Text = "Z"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label62.Location = New System.Drawing.Point(104, 427)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(15, 13)
        Me.Label62.TabIndex = 63
        Me.Label62.Text = "Y"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label63.Location = New System.Drawing.Point(58, 427)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(15, 13)
        Me.Label63.TabIndex = 26
        Me.Label63.Text = "X"
        '
        'TB_GYRO_Z
        '
        Me.TB_GYRO_Z.LargeChange = 1
        Me.TB_GYRO_Z.Location = New System.Drawing.Point(137, 35)
        Me.TB_GYRO_Z.Maximum = 32768
        Me.TB_GYRO_Z.Minimum = -32768
        Me.TB_GYRO_Z.Name = "TB_GYRO_Z"
        Me.TB_GYRO_Z.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_GYRO_Z.Size = New System.Drawing.Size(45, 322)
        Me.TB_GYRO_Z.SmallChange = 10
        Me.TB_GYRO_Z.TabIndex = 62
        Me.TB_GYRO_Z.TickFrequency = 1000
        Me.TB_GYRO_Z.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_GYRO_Y
        '
        Me.TB_GYRO_Y.LargeChange = 1
        Me.TB_GYRO_Y.Location = New System.Drawing.Point(92, 35)
        Me.TB_GYRO_Y.Maximum = 32768
        Me.TB_GYRO_Y.Minimum = -32768
        Me.TB_GYRO_Y.Name = "TB_GYRO_Y"
        Me.TB_GYRO_Y.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_GYRO_Y.Size = New System.Drawing.Size(45, 322)
        Me.TB_GYRO_Y.SmallChange = 10
        Me.TB_GYRO_Y.TabIndex = 61
        Me.TB_GYRO_Y.TickFrequency = 1000
        Me.TB_GYRO_Y.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_GYRO_X
        '
        Me.TB_GYRO_X.LargeChange = 1
        Me.TB_GYRO_X.Location = New System.Drawing.Point(47, 35)
        Me.TB_GYRO_X.Maximum = 32768
        Me.TB_GYRO_X.Minimum = -32768
        Me.TB_GYRO_X.Name = "TB_GYRO_X"
        Me.TB_GYRO_X.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_GYRO_X.Size = New System.Drawing.Size(45, 322)
        Me.TB_GYRO_X.SmallChange = 10
        Me.TB_GYRO_X.TabIndex = 60
        Me.TB_GYRO_X.TickFrequency = 1000
        Me.TB_GYRO_X.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(202, 74)
        Me.TextBox5.MaxLength = 2
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TextBox5.TabIndex = 22
        Me.TextBox5.Text = "00"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(224, 77)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(15, 13)
        Me.Label64.TabIndex = SpecialPacketSize
        Me.Label64.Text = "H"
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(202, 48)
        Me.TextBox6.MaxLength = 2
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(SpecialPacketSize, 20)
        Me.TextBox6.TabIndex = 19
        Me.TextBox6.Text = "00"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(224, 51)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(15, 13)
        Me.Label65.TabIndex = 21
        Me.Label65.Text = "H"
        '
        'grpSensorData
        '
        Me.grpSensorData.Controls.Add(Me.LB_SensorData_SH1)
        Me.grpSensorData.Controls.Add(Me.LB_SensorData_Y1)
        Me.grpSensorData.Controls.Add(Me.Label40)
        Me.grpSensorData.Controls.Add(Me.Label39)
        Me.grpSensorData.Controls.Add(Me.LB_DY)
        Me.grpSensorData.Controls.Add(Me.LB_SensorData_DY1)
        Me.grpSensorData.Location = New System.Drawing.Point(666, 657)
        Me.grpSensorData.Name = "grpSensorData"
        Me.grpSensorData.Size = New System.Drawing.Size(184, 104)
        Me.grpSensorData.TabIndex = 83
        Me.grpSensorData.TabStop = False
        Me.grpSensorData.Text = "SensorData"
        '
        'LB_SensorData_SH1
        '
        Me.LB_SensorData_SH1.AutoSize = True
        Me.LB_SensorData_SH1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SensorData_SH1.Location = New System.Drawing.Point(87, 68)
        Me.LB_SensorData_SH1.Name = "LB_SensorData_SH1"
        Me.LB_SensorData_SH1.Size = New System.Drawing.Size(43, 16)
        Me.LB_SensorData_SH1.TabIndex = 84
        Me.LB_SensorData_SH1.Text = "00000"
        Me.LB_SensorData_SH1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_SensorData_Y1
        '
        Me.LB_SensorData_Y1.AutoSize = True
        Me.LB_SensorData_Y1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SensorData_Y1.Location = New System.Drawing.Point(87, 43)
        Me.LB_SensorData_Y1.Name = "LB_SensorData_Y1"
        Me.LB_SensorData_Y1.Size = New System.Drawing.Size(43, 16)
        Me.LB_SensorData_Y1.TabIndex = 83
        Me.LB_SensorData_Y1.Text = "00000"
        Me.LB_SensorData_Y1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label40.Location = New System.Drawing.Point(7, 68)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 16)
        Me.Label40.TabIndex = 82
        Me.Label40.Text = "Shutter1:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label39.Location = New System.Drawing.Point(8, 43)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 16)
        Me.Label39.TabIndex = 81
        Me.Label39.Text = "Y1:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_DY
        '
        Me.LB_DY.AutoSize = True
        Me.LB_DY.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_DY.Location = New System.Drawing.Point(10, 19)
        Me.LB_DY.Name = "LB_DY"
        Me.LB_DY.Size = New System.Drawing.Size(68, 16)
        Me.LB_DY.TabIndex = 80
        Me.LB_DY.Text = "Delta Y1:"
        Me.LB_DY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_SensorData_DY1
        '
        Me.LB_SensorData_DY1.AutoSize = True
        Me.LB_SensorData_DY1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SensorData_DY1.Location = New System.Drawing.Point(89, 19)
        Me.LB_SensorData_DY1.Name = "LB_SensorData_DY1"
        Me.LB_SensorData_DY1.Size = New System.Drawing.Size(43, 16)
        Me.LB_SensorData_DY1.TabIndex = 79
        Me.LB_SensorData_DY1.Text = "00000"
        Me.LB_SensorData_DY1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label75)
        Me.GroupBox11.Controls.Add(Me.textNumOfSensors0)
        Me.GroupBox11.Controls.Add(Me.Label54)
        Me.GroupBox11.Controls.Add(Me.LB_Sensors0)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.LB_Board0)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.LB_Model0)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.Label50)
        Me.GroupBox11.Controls.Add(Me.Label48)
        Me.GroupBox11.Controls.Add(Me.LB_SW_Version0)
        Me.GroupBox11.Controls.Add(Me.LB_BL_Version0)
        Me.GroupBox11.Controls.Add(Me.LB_SerialNumber0)
        Me.GroupBox11.Location = New System.Drawing.Point(4, 273)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(189, 215)
        Me.GroupBox11.TabIndex = 84
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Device 1 Information"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label75.Location = New System.Drawing.Point(14, 109)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(85, 13)
        Me.Label75.TabIndex = 63
        Me.Label75.Text = "Num of Sensors:"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'textNumOfSensors0
        '
        Me.textNumOfSensors0.AutoSize = True
        Me.textNumOfSensors0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.textNumOfSensors0.Location = New System.Drawing.Point(105, 109)
        Me.textNumOfSensors0.Name = "textNumOfSensors0"
        Me.textNumOfSensors0.Size = New System.Drawing.Size(0, 13)
        Me.textNumOfSensors0.TabIndex = 62
        Me.textNumOfSensors0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label54.Location = New System.Drawing.Point(14, 83)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(48, 13)
        Me.Label54.TabIndex = 61
        Me.Label54.Text = "Sensors:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Sensors0
        '
        Me.LB_Sensors0.AutoSize = True
        Me.LB_Sensors0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Sensors0.Location = New System.Drawing.Point(74, 83)
        Me.LB_Sensors0.Name = "LB_Sensors0"
        Me.LB_Sensors0.Size = New System.Drawing.Size(0, 13)
        Me.LB_Sensors0.TabIndex = 60
        Me.LB_Sensors0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label53.Location = New System.Drawing.Point(14, 57)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(38, 13)
        Me.Label53.TabIndex = 59
        Me.Label53.Text = "Board:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Board0
        '
        Me.LB_Board0.AutoSize = True
        Me.LB_Board0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Board0.Location = New System.Drawing.Point(74, 57)
        Me.LB_Board0.Name = "LB_Board0"
        Me.LB_Board0.Size = New System.Drawing.Size(0, 13)
        Me.LB_Board0.TabIndex = 58
        Me.LB_Board0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label52.Location = New System.Drawing.Point(14, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(39, 13)
        Me.Label52.TabIndex = 57
        Me.Label52.Text = "Model:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Model0
        '
        Me.LB_Model0.AutoSize = True
        Me.LB_Model0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Model0.Location = New System.Drawing.Point(74, 31)
        Me.LB_Model0.Name = "LB_Model0"
        Me.LB_Model0.Size = New System.Drawing.Size(0, 13)
        Me.LB_Model0.TabIndex = 56
        Me.LB_Model0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label51.Location = New System.Drawing.Point(14, 184)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(52, 13)
        Me.Label51.TabIndex = 55
        Me.Label51.Text = "Firmware:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label50.Location = New System.Drawing.Point(14, 158)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(55, 13)
        Me.Label50.TabIndex = PacketSize
        Me.Label50.Text = "Bootlader:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label48.Location = New System.Drawing.Point(14, 132)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(61, 13)
        Me.Label48.TabIndex = 53
        Me.Label48.Text = "Serial Num:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_SW_Version0
        '
        Me.LB_SW_Version0.AutoSize = True
        Me.LB_SW_Version0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SW_Version0.Location = New System.Drawing.Point(74, 184)
        Me.LB_SW_Version0.Name = "LB_SW_Version0"
        Me.LB_SW_Version0.Size = New System.Drawing.Size(0, 13)
        Me.LB_SW_Version0.TabIndex = 52
        '
        'LB_BL_Version0
        '
        Me.LB_BL_Version0.AutoSize = True
        Me.LB_BL_Version0.Location = New System.Drawing.Point(74, 158)
        Me.LB_BL_Version0.Name = "LB_BL_Version0"
        Me.LB_BL_Version0.Size = New System.Drawing.Size(0, 13)
        Me.LB_BL_Version0.TabIndex = 51
        '
        'LB_SerialNumber0
        '
        Me.LB_SerialNumber0.AutoSize = True
        Me.LB_SerialNumber0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SerialNumber0.Location = New System.Drawing.Point(74, 132)
        Me.LB_SerialNumber0.Name = "LB_SerialNumber0"
        Me.LB_SerialNumber0.Size = New System.Drawing.Size(0, 13)
        Me.LB_SerialNumber0.TabIndex = PacketData9DOFSize
        Me.LB_SerialNumber0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'gbLoadCells
        '
        Me.gbLoadCells.Controls.Add(Me.TB_AN0)
        Me.gbLoadCells.Controls.Add(Me.Label23)
        Me.gbLoadCells.Controls.Add(Me.AN0Panel)
        Me.gbLoadCells.Controls.Add(Me.AN1Panel)
        Me.gbLoadCells.Controls.Add(Me.TB_AN1)
        Me.gbLoadCells.Controls.Add(Me.Label24)
        Me.gbLoadCells.Location = New System.Drawing.Point(397, 521)
        Me.gbLoadCells.Name = "gbLoadCells"
        Me.gbLoadCells.Size = New System.Drawing.Size(258, 76)
        Me.gbLoadCells.TabIndex = 87
        Me.gbLoadCells.TabStop = False
        Me.gbLoadCells.Text = "Load Cells"
        '
        'GroupBoxLog
        '
        Me.GroupBoxLog.Controls.Add(Me.chkWriteLog)
        Me.GroupBoxLog.Controls.Add(Me.btnClearLog)
        Me.GroupBoxLog.Controls.Add(Me.lstLog)
        Me.GroupBoxLog.Location = New System.Drawing.Point(4, 494)
        Me.GroupBoxLog.Name = "GroupBoxLog"
        Me.GroupBoxLog.Size = New System.Drawing.Size(385, 267)
        Me.GroupBoxLog.TabIndex = 88
        Me.GroupBoxLog.TabStop = False
        Me.GroupBoxLog.Text = "Log"
        '
        'chkWriteLog
        '
        Me.chkWriteLog.AutoSize = True
        Me.chkWriteLog.Checked = True
        Me.chkWriteLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWriteLog.Location = New System.Drawing.Point(119, 235)
        Me.chkWriteLog.Name = "chkWriteLog"
        Me.chkWriteLog.Size = New System.Drawing.Size(127, 17)
        Me.chkWriteLog.TabIndex = 27
        Me.chkWriteLog.Text = "Write data to Log File"
        Me.chkWriteLog.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.textNumOfSensors1)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.LB_Sensors1)
        Me.GroupBox13.Controls.Add(Me.Label67)
        Me.GroupBox13.Controls.Add(Me.LB_Board1)
        Me.GroupBox13.Controls.Add(Me.Label69)
        Me.GroupBox13.Controls.Add(Me.LB_Model1)
        Me.GroupBox13.Controls.Add(Me.Label71)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Controls.Add(Me.LB_SW_Version1)
        Me.GroupBox13.Controls.Add(Me.LB_BL_Version1)
        Me.GroupBox13.Controls.Add(Me.LB_SerialNumber1)
        Me.GroupBox13.Location = New System.Drawing.Point(199, 273)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(189, 216)
        Me.GroupBox13.TabIndex = 89
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Device 2 Information"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label76.Location = New System.Drawing.Point(14, 107)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(85, 13)
        Me.Label76.TabIndex = 65
        Me.Label76.Text = "Num of Sensors:"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'textNumOfSensors1
        '
        Me.textNumOfSensors1.AutoSize = True
        Me.textNumOfSensors1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.textNumOfSensors1.Location = New System.Drawing.Point(105, 107)
        Me.textNumOfSensors1.Name = "textNumOfSensors1"
        Me.textNumOfSensors1.Size = New System.Drawing.Size(0, 13)
        Me.textNumOfSensors1.TabIndex = 64
        Me.textNumOfSensors1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label55.Location = New System.Drawing.Point(14, 83)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(48, 13)
        Me.Label55.TabIndex = 61
        Me.Label55.Text = "Sensors:"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Sensors1
        '
        Me.LB_Sensors1.AutoSize = True
        Me.LB_Sensors1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Sensors1.Location = New System.Drawing.Point(74, 83)
        Me.LB_Sensors1.Name = "LB_Sensors1"
        Me.LB_Sensors1.Size = New System.Drawing.Size(0, 13)
        Me.LB_Sensors1.TabIndex = 60
        Me.LB_Sensors1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label67.Location = New System.Drawing.Point(14, 57)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(38, 13)
        Me.Label67.TabIndex = 59
        Me.Label67.Text = "Board:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Board1
        '
        Me.LB_Board1.AutoSize = True
        Me.LB_Board1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Board1.Location = New System.Drawing.Point(74, 57)
        Me.LB_Board1.Name = "LB_Board1"
        Me.LB_Board1.Size = New System.Drawing.Size(0, 13)
        Me.LB_Board1.TabIndex = 58
        Me.LB_Board1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label69.Location = New System.Drawing.Point(14, 31)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(39, 13)
        Me.Label69.TabIndex = 57
        Me.Label69.Text = "Model:"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Model1
        '
        Me.LB_Model1.AutoSize = True
        Me.LB_Model1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_Model1.Location = New System.Drawing.Point(74, 31)
        Me.LB_Model1.Name = "LB_Model1"
        Me.LB_Model1.Size = New System.Drawing.Size(0, 13)
        Me.LB_Model1.TabIndex = 56
        Me.LB_Model1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label71.Location = New System.Drawing.Point(14, 184)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(52, 13)
        Me.Label71.TabIndex = 55
        Me.Label71.Text = "Firmware:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label72.Location = New System.Drawing.Point(14, 158)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(55, 13)
        Me.Label72.TabIndex = PacketSize
        Me.Label72.Text = "Bootlader:"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label73.Location = New System.Drawing.Point(14, 132)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(61, 13)
        Me.Label73.TabIndex = 53
        Me.Label73.Text = "Serial Num:"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_SW_Version1
        '
        Me.LB_SW_Version1.AutoSize = True
        Me.LB_SW_Version1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SW_Version1.Location = New System.Drawing.Point(74, 184)
        Me.LB_SW_Version1.Name = "LB_SW_Version1"
        Me.LB_SW_Version1.Size = New System.Drawing.Size(0, 13)
        Me.LB_SW_Version1.TabIndex = 52
        '
        'LB_BL_Version1
        '
        Me.LB_BL_Version1.AutoSize = True
        Me.LB_BL_Version1.Location = New System.Drawing.Point(74, 158)
        Me.LB_BL_Version1.Name = "LB_BL_Version1"
        Me.LB_BL_Version1.Size = New System.Drawing.Size(0, 13)
        Me.LB_BL_Version1.TabIndex = 51
        '
        'LB_SerialNumber1
        '
        Me.LB_SerialNumber1.AutoSize = True
        Me.LB_SerialNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LB_SerialNumber1.Location = New System.Drawing.Point(74, 132)
        Me.LB_SerialNumber1.Name = "LB_SerialNumber1"
        Me.LB_SerialNumber1.Size = New System.Drawing.Size(0, 13)
        Me.LB_SerialNumber1.TabIndex = PacketData9DOFSize
        Me.LB_SerialNumber1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnBugTest)
        Me.GroupBox14.Controls.Add(Me.lblDeviceCount)
        Me.GroupBox14.Controls.Add(Me.Label74)
        Me.GroupBox14.Controls.Add(Me.btnStart)
        Me.GroupBox14.Controls.Add(Me.CmbInst)
        Me.GroupBox14.Controls.Add(Me.btnOpen)
        Me.GroupBox14.Controls.Add(Me.btnClose)
        Me.GroupBox14.Controls.Add(Me.btnStop)
        Me.GroupBox14.Controls.Add(Me.Label22)
        Me.GroupBox14.Location = New System.Drawing.Point(4, 12)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(132, 255)
        Me.GroupBox14.TabIndex = 90
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Connection Control"
        '
        'btnBugTest
        '
        Me.btnBugTest.Location = New System.Drawing.Point(9, 211)
        Me.btnBugTest.Name = "btnBugTest"
        Me.btnBugTest.Size = New System.Drawing.Size(114, 29)
        Me.btnBugTest.TabIndex = 91
        Me.btnBugTest.Text = "Bug Test"
        Me.btnBugTest.UseVisualStyleBackColor = True
        '
        'lblDeviceCount
        '
        Me.lblDeviceCount.AutoSize = True
        Me.lblDeviceCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDeviceCount.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDeviceCount.Location = New System.Drawing.Point(108, 26)
        Me.lblDeviceCount.Name = "lblDeviceCount"
        Me.lblDeviceCount.Size = New System.Drawing.Size(15, 14)
        Me.lblDeviceCount.TabIndex = 36
        Me.lblDeviceCount.Text = "0"
        Me.lblDeviceCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label74.Location = New System.Drawing.Point(4, 26)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(107, 14)
        Me.Label74.TabIndex = 35
        Me.Label74.Text = "Attached Devices:"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label21)
        Me.GroupBox15.Controls.Add(Me.pnlSW1)
        Me.GroupBox15.Location = New System.Drawing.Point(567, 287)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(88, 60)
        Me.GroupBox15.TabIndex = 91
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Buttons"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(26, 13)
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "sw1"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlSW1
        '
        Me.pnlSW1.BackColor = System.Drawing.Color.Red
        Me.pnlSW1.ForeColor = System.Drawing.Color.Black
        Me.pnlSW1.Location = New System.Drawing.Point(11, 23)
        Me.pnlSW1.Name = "pnlSW1"
        Me.pnlSW1.Size = New System.Drawing.Size(12, 12)
        Me.pnlSW1.TabIndex = 0
        Me.pnlSW1.TabStop = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1236, 771)
        Me.Controls.Add(Me.GroupBox15)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBoxLog)
        Me.Controls.Add(Me.gbLoadCells)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.grpSensorData)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.grpBootloader)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "USBDataLogger Version 11.2"
        CType(Me.DisplayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.tmrAutoConnect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBootloader.ResumeLayout(False)
        Me.grpBootloader.PerformLayout()
        CType(Me.TB_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.TB_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.TB_MAG_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_MAG_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_MAG_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.TB_GYRO_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_GYRO_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_GYRO_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSensorData.ResumeLayout(False)
        Me.grpSensorData.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.gbLoadCells.ResumeLayout(False)
        Me.gbLoadCells.PerformLayout()
        Me.GroupBoxLog.ResumeLayout(False)
        Me.GroupBoxLog.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
