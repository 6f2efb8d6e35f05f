' Packs numbers, dates and strings into byte buffers most significant byte first and reads numbers
' back, and also keeps one log file, builds hex dumps, converts characters, builds address strings
' and formats identifiers and timestamps. NumToArray, DateToArray and StrToArray take the start
' index ByRef and advance it past what they wrote, so successive calls lay fields out back to back
' in one buffer. The log routines share one StreamWriter guarded by the public LockObject. OpenLog
' must run first, because writes made while logging is inactive are ignored.
Imports System.IO
Imports System.Reflection

Public Module Utils

    Private LogActive As Boolean = False
    Private LogOpened As Boolean = False
    Private Const LOG_STR_MAX_LEN As Integer = 1024
    Private FileName As String
    Private LogStr As String
    Private ObjFile As StreamWriter
    ''' <summary>
    ''' Built through CreateObjID with no Id, so it holds just "Utils".
    ''' </summary>
    Private ObjID As String = Utils.CreateObjID("Utils")

    ''' <summary>
    ''' Public so other code can serialize with the log writers on the same lock.
    ''' </summary>
    Public ReadOnly LockObject As New Object
    Public MainForm2 As Object


    ''' <summary>
    ''' Utility function
    ''' </summary>
    ''' <remarks>
    ''' Convert integer to byte 
    ''' </remarks>
    Public Function Int2Byte_h(ByVal i As Integer) As Byte
        ' High byte by integer division, e.g. 1000 gives 3, and Int2Byte_l gives 232, since
        ' 3*256+232=1000.
        Int2Byte_h = (i \ 256)
    End Function
    Public Function Int2Byte_l(ByVal i As Integer) As Byte
        Int2Byte_l = (i Mod 256)
    End Function

    Public Sub NumToArray(ByVal Num As Long, ByRef Array() As Byte, _
                          ByRef StartIndex As Integer, ByVal MaxLen As Byte)
        'Convert number to array
        Dim i As Byte

        For i = 1 To MaxLen
            ' Fills from the last slot backwards, so Num=258, MaxLen=2 stores {1, 2}.
            Array(StartIndex + MaxLen - i) = Num Mod 256
            Num = Fix(Num / 256)
        Next i
        ' StartIndex moves past the field so the caller can append the next one.
        StartIndex += MaxLen
    End Sub

    Public Function ArrayToNum(ByRef Array() As Byte, ByVal StartIndex As Integer, _
                               ByVal ArrayLen As Byte) As Double
        'Convert Array into Num

        Dim i As Integer
        Dim n As Double

        For i = 0 To ArrayLen - 1
            ' Inverse of NumToArray: {1, 2} gives 1*256+2=258, accumulated in a Double.
            n = n * 256 + Array(StartIndex + i)
        Next
        ArrayToNum = n
    End Function

    Public Sub DateToArray(ByVal d As Date, ByRef Array() As Byte, _
                           ByRef StartIndex As Integer)
        'Convert Date into Array 4 bytes
        Array(StartIndex) = d.Day
        Array(StartIndex + 1) = d.Month
        ' The year is split into high and low bytes, e.g. year 1000 gives 3 then 232.
        Array(StartIndex + 2) = Fix(d.Year / 256)
        Array(StartIndex + 3) = d.Year Mod 256
        StartIndex += 4
    End Sub

    Public Sub StrToArray(ByVal Str As String, ByRef Data() As Byte, _
                          ByRef StartIndex As Integer, ByVal StrLen As Integer)
        'Fill string by zero to length "StrLen"
        Dim i, n As Integer

        n = Str.Length
        For i = 0 To n - 1
            ' Each character becomes one byte via Asc. If Str is longer than StrLen, every
            ' character is still written and no padding follows.
            Data(StartIndex) = Asc(Str(i))
            StartIndex += 1
        Next i
        ' Zero padding brings the field to StrLen bytes, so StartIndex ends up advanced by the
        ' larger of n and StrLen.
        For i = n To StrLen - 1
            Data(StartIndex) = 0
            StartIndex += 1
        Next i
    End Sub

    ''' <summary>
    ''' Scales by 100 in Decimal, and Fix then drops any further fraction toward zero.
    ''' </summary>
    Function SingleToLong(ByVal n As Single) As Long
        'Convert this sort of number 12345.56 --> 1234556
        SingleToLong = Fix(CDec(n) * 100)
    End Function

    Sub OpenLog(ByVal AppPath As String)
        If Not LogActive Then
            ' The file is created or overwritten, because append is False. A second call while
            ' active does nothing.
            FileName = AppPath + "\log.out"
            SyncLock LockObject
                ObjFile = New StreamWriter(FileName, False)
            End SyncLock
            LogActive = True
        End If
    End Sub

    Sub CloseLog()
        If LogActive And Not ObjFile Is Nothing Then
            ObjFile.Close()
            ' Clearing the flag lets a later OpenLog reopen and truncate the file.
            LogActive = False
        End If
    End Sub

    Sub WriteLog(ByRef Data() As Byte, ByVal Len As Integer)
        If LogActive Then
            SyncLock LockObject
                ObjFile.BaseStream.Write(Data, 0, Len)
            End SyncLock
        End If
    End Sub

    Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New System.Text.UTF8Encoding
        Return encoding.GetBytes(str)
    End Function

    Sub WriteStringToLog(ByRef St As String)
        If LogActive Then
            SyncLock LockObject
                ObjFile.WriteLine(St)
            End SyncLock
        End If
    End Sub

    Sub WriteLogStr(ByRef Data() As Byte, ByVal Len As Integer)
        Dim S As String

        If LogActive Then
            S = ArrayToHexString(Data, 0, Len)
            SyncLock LockObject
                ObjFile.WriteLine(S)
            End SyncLock
        End If
    End Sub

    Function ArrayToHexString(ByRef Data() As Byte, ByVal index As Integer, _
                              ByVal Len As Integer) As String
        Dim SB As System.Text.StringBuilder
        Dim i As Integer

        SB = New System.Text.StringBuilder(Len * 3 + 1)
        ' Each byte gives two hex digits and a space, e.g. {1, 171} gives "01 AB ".
        For i = 0 To Len - 1
            SB.Append(Data(index + i).ToString("X2") & " ")
        Next
        ArrayToHexString = SB.ToString
    End Function

    Function Dos2WinHeb(ByRef Dos As String) As String
        Dim i As Byte
        Dim T As Byte
        Dim St As String

        i = Dos.Length
        St = ""
        Do
            i -= 1
            ' Walks from the last character to the first, so the result is the input reversed.
            T = Asc(Dos.Chars(i))
            If T >= 128 And T <= 154 Then
                ' Codes 128 to 154 are shifted so that 128 maps to "à" and the rest follow in
                ' order.
                St = St & Chr(T - 128 + Asc("à"))
            Else
                ' Commas become periods and double quotes become tildes, and other characters pass
                ' through.
                If T = 44 Then T = 46
                If T = 34 Then T = 126
                St = St & Chr(T)
            End If
        Loop Until i = 0
        Dos2WinHeb = St
    End Function

    Function BuildIPAddress(ByVal BaseIP As String, ByVal Val As Byte) As String
        ' Keeps everything up to and including the last dot and appends Val in decimal.
        Return BaseIP.Substring(0, BaseIP.LastIndexOf(".") + 1) & Val
    End Function

    Function GetIPClassD(ByRef IP As Net.IPAddress) As Byte
        Dim IPD As Byte()
        IPD = IP.GetAddressBytes
        ' Index 3 is the last byte of a four-byte address.
        GetIPClassD = IPD(3)
    End Function

    Public Sub OpenDbConnection(ByVal Conn As System.Data.OleDb.OleDbConnection)
        ' Only a Closed connection is opened, and any other state is left as it is.
        If Conn.State = ConnectionState.Closed Then
            Conn.Open()
        End If
    End Sub

    Function CreateObjID(ByVal Name As String, Optional ByVal Id As Integer = 0) As String
        If Id > 0 Then
            ' Id 7 gives Name & "07", while Id 123 gives Name & "123". Ids of zero or below leave
            ' Name unchanged.
            CreateObjID = Name & Format(Id, "00")
        Else
            CreateObjID = Name
        End If
    End Function

    Function DateTimeString() As String
        ' Uses day first and a 24-hour clock, and "/" follows the current culture's date
        ' separator.
        DateTimeString = Now.ToString("dd/MM/yyyy HH:mm:ss")
    End Function

End Module
