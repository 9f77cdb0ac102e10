' Holds program-wide state shared by the forms: interface language and message title,
' serial-transfer flags, counters and buffers, a channel memory image with fixed offsets, and
' lookup tables for timer choices, base frequencies and tones. Every member is Public in a Module,
' so any form reads and writes it directly and values last for the whole run. The tone table runs
' from 67.0 to 250.3, inside the 15 to 254.1 range Form1 accepts for typed tones.
Option Explicit On

Module publicva

    ''' <summary>
    ''' Form1 matches exactly "en", "zh-CHS" and "zh-CHT".
    ''' </summary>
    Public Language As String = "en"             '标准版语言
    ''' <summary>
    ''' Used as the title of Form1's message boxes.
    ''' </summary>
    Public Type As String = "IXRIRA-19"              '标准版主音
    Public RSR232Time As Integer                 '通信用的时间
    Public F_COM_OpenFailed As Boolean = False  '通信软件使能
    Public F_RSR232_End As Boolean = False       '通信结束 
    Public F_None As Boolean = False
    Public SerialNumber As String                '计算机序列号
    Public Time_Count As Integer                 '串口软件打开时间
    Public Channel_Tabl As String = "Channel_Data"
    Public RSR232Com As Byte                     '通信类型
    Public RSR232_BYTE As Byte = 16
    Public RSR232_DELAY As Integer = 200
    Public RSR232State As Integer = 0
    Public Rsr232Received_JS As Integer = 1
    ''' <summary>
    ''' A bound of 100 gives 101 bytes, indices 0 to 100.
    ''' </summary>
    Public Rsr232ReceivedBuffer(100) As Byte
    Public Rsr232SendBuffer(100) As Byte
    Public RSR232Page As Byte = 0
    Public RSR232Add As Byte = 0
    ''' <summary>
    ''' Starts equal to RSR232_BYTE, i.e. 16.
    ''' </summary>
    Public RSR232ByteJS As Byte = RSR232_BYTE
    Public UARTPassword As String
    ''' <summary>
    ''' Filled from the new-password box just before a &amp;H82 write.
    ''' </summary>
    Public UARTNewPassword As String = ""
    Public Const C_CHAddress As Integer = &H4030
    Public Const C_CHSaveTabAddress As Integer = &H4000
    Public ChannelNo As Integer = 0
    Public JianDouValue As Integer = 0
    ''' <summary>
    ''' Indices run 0 to &amp;H5000, so both address constants below fall inside this array.
    ''' </summary>
    Public Channel_Data_Byte(&H5000) As Byte                   ''信道内存
    ''' <summary>
    ''' Nine entries; the RX table has the same values with an extra 0 in front, so each shared
    ''' value sits one index later there.
    ''' </summary>
    Public TX_Alert_Time As Byte() = {3, 5, 10, 20, 30, 60, 120, 240, &HFF}                     '暗限发射时间
    Public RX_Alert_Time As Byte() = {0, 3, 5, 10, 20, 30, 60, 120, 240, &HFF}                     '暗限发射时间
    '收发频率基本频率
    Public ChannelFreqTbl As Double() = {446.00625, 446.01875, 446.03125, 446.04375, 446.05625, 446.06875, 446.08125, _
                            446.09375, 463.975, 464.125, 464.175, 464.325, 464.375}
    '音频集合(单位：Hz)
    Public CTCSSTBL As Double() = {67.0, 71.9, 74.4, 77, 79.7, 82.5, 85.4, 88.5, 91.5, 94.8, 97.4, 100, 103.5, _
            107.2, 110.9, 114.8, 118.8, 123, 127.3, 131.8, 136.5, 141.3, 146.2, 151.4, 156.7, _
            162.2, 167.9, 173.8, 179.9, 186.2, 192.8, 203.5, 210.7, 218.1, 225.7, 233.6, _
            241.8, 250.3}

    '//	0->DCS,Varlue->CTCSS(Hz);
    '//
    '//	0=>
    '//	1=>67.0 Hz
    '//	2=>71.9 Hz
    '//	3=>74.4 Hz
    '//	4=>77.0 Hz
    '//	5=>79.7 Hz
    '//	6=>82.5 Hz
    '//	7=>85.4 Hz
    '//	8=>88.5 Hz
    '//	9=>91.5 Hz
    '//	10=>94.8 Hz
    '//	11=>97.4 Hz
    '//	12=>100.0 Hz
    '//	13=>103.5 Hz
    '//	14=>107.2 Hz
    '//	15=>110.9 Hz
    '//	16=>114.8 Hz
    '//	17=>118.8 Hz
    '//	18=>123.0 Hz
    '//	19=>127.3 Hz
    '//	20=>131.8 Hz
    '//	21=>136.5 Hz
    '//	22=>141.3 Hz
    '//	23=>146.2 Hz
    '//	24=>151.4 Hz
    '//	25=>156.7 Hz
    '//	26=>162.2 Hz
    '//	27=>167.9 Hz
    '//	28=>173.8 Hz
    '//	29=>179.9 Hz
    '//	30=>186.2 Hz
    '//	31=>192.8 Hz
    '//	32=>203.5 Hz
    '//	33=>210.7 Hz
    '//	34=>218.1 Hz
    '//	35=>225.7 Hz
    '//	36=>233.6 Hz
    '//	37=>241.8 Hz
    '//	38=>250.3 Hz
    Public COM_Count As UInteger = 0                  '串口数量
    Public COM_SelectIndex As UInteger = 0               '选择的串口号

    ''' <summary>
    ''' Set True by the read and write buttons and False by the password-change button.
    ''' </summary>
    Public F_Debugging As Boolean = False '在调试状态

    Public UART_RX_Index As Integer = 0
    Public F_UART_RX_State0 As Boolean = False
    Public F_UARTExit As Boolean = False
    ''' <summary>
    ''' &amp;H80 for parameter read or write, &amp;H82 for the password change.
    ''' </summary>
    Public UARTCom As Byte
End Module
