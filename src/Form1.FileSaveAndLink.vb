' Saves the channel grid and radio settings to a line-per-value text file, and runs the serial
' session used to read from or write to the radio. WriteLine_Text writes every value in a fixed
' order, so that order is the file format. RSR232_Start opens the port, resets the shared form
' fields (page, address, counters, flags), enables Timer1 and sends the handshake through
' RSR232_Send_First. GetAddress moves the page/address pair forward after each block and sets
' F_RSR232_End at a limit. RSR232_Exit and RSR232_OverTime_Exit stop the timer, reset that state
' and close the port.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File_Name picks one of three targets: "信道表" goes to a fixed file in the startup folder,
    ''' "Language" writes only the two-line Language.inc and returns, and any other value is used as
    ''' a path. Every target is overwritten, not appended. The order of the WriteLine calls is the
    ''' file layout, so adding, removing or moving one shifts every later line.
    ''' </summary>
    Public Sub WriteLine_Text(ByVal File_Name As String)
        Dim i As Integer = 0
        Dim Channel_Empty As Boolean = False
        Dim strCurrent As String
        Dim writetext As StreamWriter
        Dim j As Integer
        If File_Name = "信道表" Then
            writetext = File.CreateText(Application.StartupPath & "\信道表")
        Else
            If File_Name = "Language" Then
                writetext = File.CreateText(Application.StartupPath & "\Language.inc")
                writetext.WriteLine("Language =")
                writetext.WriteLine(Language)
                writetext.Close()
                Exit Sub
            Else
                writetext = New StreamWriter(File_Name)
            End If
        End If
        ' Each row writes exactly ten lines, so the channel section is 10 × CHANNELNUMBER lines;
        ' with 16 channels that is 160 lines before the settings start.
        For i = 0 To CHANNELNUMBER - 1
            ' Value is an Object assigned to a String, so an unset cell becomes Nothing, which the
            ' following = "" test treats as empty.
            strCurrent = DataGridView1.Item("Column接收频率", i).Value
            If "" = strCurrent Then
                strCurrent = DataGridView1.Item("Column发射频率", i).Value
                If "" = strCurrent Then
                    Channel_Empty = True
                Else
                    Channel_Empty = False
                End If
            Else
                Channel_Empty = False
            End If
            ' Channel_Empty is True only when both the receive and the transmit frequency are empty.
            ' A blank (Nothing) cell compares equal to "" in VB, so it counts as empty. Empty rows
            ' keep the raw cell values, so one file mixes two encodings by row.
            If Channel_Empty Then
                writetext.WriteLine(DataGridView1.Item("Column接收频率", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column发射频率", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column亚音频解码", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column亚音频编码", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column静噪模式", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column繁忙禁发", i).Value)
                writetext.WriteLine(DataGridView1.Item("ColumnDTMF", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column宽窄带", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column发射功率", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column扫描添加", i).Value)
            Else
                writetext.WriteLine(DataGridView1.Item("Column接收频率", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column发射频率", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column亚音频解码", i).Value)
                writetext.WriteLine(DataGridView1.Item("Column亚音频编码", i).Value)
                ' Non-empty rows store each combo column as its position in that column's Items
                ' list, not as text. A cell whose value is not in the list writes -1.
                writetext.WriteLine(Column静噪模式.Items.IndexOf(DataGridView1.Item("Column静噪模式", i).Value))
                writetext.WriteLine(Column繁忙禁发.Items.IndexOf(DataGridView1.Item("Column繁忙禁发", i).Value))
                writetext.WriteLine(ColumnDTMF.Items.IndexOf(DataGridView1.Item("ColumnDTMF", i).Value))
                writetext.WriteLine(Column宽窄带.Items.IndexOf(DataGridView1.Item("Column宽窄带", i).Value))
                writetext.WriteLine(Column发射功率.Items.IndexOf(DataGridView1.Item("Column发射功率", i).Value))
                writetext.WriteLine(Column扫描添加.Items.IndexOf(DataGridView1.Item("Column扫描添加", i).Value))
            End If
        Next
        ' Settings follow the channels: each SelectedIndex is written as an integer (-1 when
        ' nothing is selected), each Checked as True or False, and status labels as their raw
        ' text.
        writetext.WriteLine(ToolStripStatusLabel最后编程日期.Text)
        writetext.WriteLine(ComboBox超时禁发.SelectedIndex)
        writetext.WriteLine(ComboBox扫描恢复.SelectedIndex)
        writetext.WriteLine(ComboBox优先信道.SelectedIndex)
        writetext.WriteLine(CheckBox按键音.Checked)
        writetext.WriteLine(CheckBox省电.Checked)
        writetext.WriteLine(ComboBox静噪等级.SelectedIndex)
        writetext.WriteLine(CheckBox声控开关.Checked)
        writetext.WriteLine(ComboBox声控增益.SelectedIndex)
        writetext.WriteLine(ComboBox声控延时时间.SelectedIndex)
        writetext.WriteLine(CheckBox信道播报.Checked)
        writetext.WriteLine(CheckBox自动联系.Checked)
        writetext.WriteLine(ComboBox尾音消除.SelectedIndex)
        writetext.WriteLine(ComboBox语音报号.SelectedIndex)
        writetext.WriteLine(ComboBox紧急呼叫开关.SelectedIndex)
        writetext.WriteLine(ComboBox自动联系身份.SelectedIndex)
        writetext.WriteLine(CheckBox拒绝紧急报警.Checked)
        writetext.WriteLine(ComboBox侧键1短按.SelectedIndex)
        writetext.WriteLine(ComboBox侧键1长按.SelectedIndex)
        writetext.WriteLine(ComboBox侧键2短按.SelectedIndex)
        writetext.WriteLine(ComboBox侧键2长按.SelectedIndex)
        writetext.WriteLine(CheckBox开机提示音.Checked)
        writetext.WriteLine(CheckBox1750.Checked)
        writetext.WriteLine(ComboBox1750信令.SelectedIndex)
        writetext.WriteLine(CheckBox耳语.Checked)
        writetext.WriteLine(ComboBox主机发码间隔.SelectedIndex)
        writetext.WriteLine(ComboBox从机超时时间.SelectedIndex)
        writetext.WriteLine(ComboBox从机报警间隔.SelectedIndex)
        writetext.WriteLine(ToolStripStatusLabel频率范围.Text)
        writetext.WriteLine(ComboBox机型.SelectedIndex)
        writetext.WriteLine(CheckBox侧音.Checked)
        writetext.WriteLine(ComboBox双音码延时时间.SelectedIndex)
        writetext.WriteLine(ComboBox双音码静音时间.SelectedIndex)
        writetext.WriteLine(ComboBox首位码延时时间.SelectedIndex)
        writetext.WriteLine(ComboBox预载波时间.SelectedIndex)
        writetext.WriteLine(ComboBox特殊码延时.SelectedIndex)
        writetext.WriteLine(ComboBoxPTTID.SelectedIndex)
        writetext.WriteLine(ComboBox组码.SelectedIndex)
        writetext.WriteLine(ComboBox自动复位时间.SelectedIndex)
        writetext.WriteLine(CheckBox发送ANI.Checked)
        writetext.WriteLine(ComboBoxDTMF工作状态.SelectedIndex)
        writetext.WriteLine(ToolStripStatusLabel版本.Text)
        writetext.WriteLine(ToolStripStatusLabel序列号.Text)
        ' DataGridView2 must have at least 16 rows. This writes 32 lines, alternating each row's
        ' alias and its DTMF code.
        For j = 0 To 15
            writetext.WriteLine(DataGridView2.Item("Column别名", j).Value)
            writetext.WriteLine(DataGridView2.Item("ColumnDTMF码", j).Value)
        Next

        ' Calibration text boxes are written as raw text in groups. An empty box still writes an
        ' empty line, so positions stay aligned, but the layout relies on each value being a
        ' single line.
        writetext.WriteLine(Me.TextBox低频率.Text)
        writetext.WriteLine(Me.TextBox低频率高功率.Text)
        writetext.WriteLine(Me.TextBox低频率中功率.Text)
        writetext.WriteLine(Me.TextBox低频率低功率.Text)
        writetext.WriteLine(Me.TextBox13.Text)

        writetext.WriteLine(Me.TextBox中频率.Text)
        writetext.WriteLine(Me.TextBox中频率高功率.Text)
        writetext.WriteLine(Me.TextBox中频率中功率.Text)
        writetext.WriteLine(Me.TextBox中频率低功率.Text)
        writetext.WriteLine(Me.TextBox12.Text)

        writetext.WriteLine(Me.TextBox高频率.Text)
        writetext.WriteLine(Me.TextBox高频率高功率.Text)
        writetext.WriteLine(Me.TextBox高频率中功率.Text)
        writetext.WriteLine(Me.TextBox高频率低功率.Text)
        writetext.WriteLine(Me.TextBox11.Text)

        writetext.WriteLine(Me.TextBox4.Text)
        writetext.WriteLine(Me.TextBox3.Text)
        writetext.WriteLine(Me.TextBox2.Text)
        writetext.WriteLine(Me.TextBox1.Text)
        writetext.WriteLine(Me.TextBox10.Text)


        writetext.WriteLine(Me.TextBox5.Text)
        writetext.WriteLine(Me.TextBox8.Text)
        writetext.WriteLine(Me.TextBox7.Text)
        writetext.WriteLine(Me.TextBox6.Text)
        writetext.WriteLine(Me.TextBox9.Text)

        writetext.WriteLine(Me.TextBox调试静噪等级1级.Text)
        writetext.WriteLine(Me.TextBox调试静噪等级9级.Text)

        writetext.WriteLine(Me.TextBox调试VOX等级1级.Text)
        writetext.WriteLine(Me.TextBox调试VOX等级9级.Text)

        writetext.WriteLine(Me.TextBox待机低压.Text)
        writetext.WriteLine(Me.TextBox待机1级.Text)
        writetext.WriteLine(Me.TextBox待机2级.Text)

        writetext.WriteLine(Me.TextBox发射低压.Text)
        writetext.WriteLine(Me.TextBox发射1级.Text)
        writetext.WriteLine(Me.TextBox发射2级.Text)
        writetext.WriteLine(Me.TextBox发射最高电压.Text)

        writetext.WriteLine(Me.TextBox宽频偏.Text)
        writetext.WriteLine(Me.TextBox宽4095MHZ频偏.Text)
        writetext.WriteLine(Me.TextBox宽4550MHZ频偏.Text)
        writetext.WriteLine(Me.TextBox窄频偏.Text)
        writetext.WriteLine(Me.TextBox窄4095MHZ频偏.Text)
        writetext.WriteLine(Me.TextBox窄4550MHZ频偏.Text)

        writetext.WriteLine(Me.TextBox宽DTMF幅度.Text)
        writetext.WriteLine(Me.TextBox窄DTMF幅度.Text)
        writetext.WriteLine(Me.TextBox宽1750幅度.Text)
        writetext.WriteLine(Me.TextBox窄1750幅度.Text)

        writetext.WriteLine(Me.TextBox宽CTC频偏.Text)
        writetext.WriteLine(Me.TextBox窄CTC频偏.Text)
        writetext.WriteLine(Me.TextBox宽DCS频偏.Text)
        writetext.WriteLine(Me.TextBox窄DCS频偏.Text)
        writetext.WriteLine(Me.TextBox晶体偏差.Text)

        writetext.Close()
    End Sub
    ''' <summary>
    ''' The com byte is kept in RSR232Com for the whole session; RSR232_OverTime_Exit later uses it
    ''' (82 or 87) to choose which prompt window to close. On open failure F_COM_OpenFailed is set
    ''' and the method returns before any session state is touched or Timer1 is enabled.
    ''' </summary>
    Public Sub RSR232_Start(ByVal com As Byte, ByVal page As Byte, ByVal add As Byte)
        F_COM_OpenFailed = False
        Try
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If
        Catch ex As Exception
            ' A Language value other than these three shows no message, but the failure flag is
            ' still set.
            Select Case Language
                Case "en"
                    MsgBox("Can not open serial port, check whether the port is occupied by other programs!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHS"
                    MsgBox("无法打开串口,请检查端口是否被其它程序占用!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHT"
                    MsgBox("無法打開串口，請檢查端口是否被其它程序占用!!!", MsgBoxStyle.Exclamation, Type)
            End Select
            F_COM_OpenFailed = True

            Exit Sub
        End Try
        ' Stale bytes are dropped so the reply to the handshake is the first thing read, with
        ' UART_RX_Index starting from 0.
        SerialPort1.DiscardInBuffer()
        F_RSR232_End = False
        COM_Count = 0
        Timer1.Enabled = True
        RSR232Time = RSR232_DELAY
        Time_Count = 0
        ' The linear address is page * 256 + add, divided by the block size. For example, page 1,
        ' add 16 and RSR232_BYTE 16 give 272 / 16 = 17. "/" is floating division, so the quotient
        ' is a Double before assignment.
        ChannelNo = (page * 256 + add) / RSR232_BYTE
        JianDouValue = 0
        RSR232State = 0
        F_UART_RX_State0 = False
        UART_RX_Index = 0
        RSR232Com = com
        RSR232Page = page
        RSR232Add = add
        RSR232ByteJS = RSR232_BYTE
        Rsr232Received_JS = 1
        ' UARTPassword keeps the text box value as it was at the start of the session.
        GetWritePassword()

        F_UARTExit = False
        ' The handshake goes out last, so every counter and flag is already reset before the radio
        ' can answer.
        RSR232_Send_First()
    End Sub
    Public Sub RSR232_Send_First()
        ' While DiscardNull is True, SerialPort drops every received 0x00 byte, so zero bytes from
        ' the radio never reach the input buffer. RSR232_Exit sets it back to False. Mono has no
        ' DiscardNull and throws NotImplementedException, which leaves the port as it is.
        Try : SerialPort1.DiscardNull = True : Catch ex As NotImplementedException : End Try

        ' The handshake is always these 8 bytes, so Rsr232SendBuffer must hold at least 8.
        Rsr232SendBuffer(0) = &H6
        Rsr232SendBuffer(1) = &H4C  'L
        Rsr232SendBuffer(2) = &H49  'I
        Rsr232SendBuffer(3) = &H53  'S
        Rsr232SendBuffer(4) = &H48    'H
        Rsr232SendBuffer(5) = &H45  'E
        Rsr232SendBuffer(6) = &H4E
        Rsr232SendBuffer(7) = &H47
        ' Only the first 8 bytes are sent, whatever the length of the buffer.
        SerialPort1.Write(Rsr232SendBuffer, 0, 8)
    End Sub
    ''' <summary>
    ''' RSR232_Exit does not clear RSR232Com, so after closing the port the command from
    ''' RSR232_Start still picks the prompt: 82 closes 读频提示框, 87 closes 写频提示框, and any other value
    ''' closes nothing.
    ''' </summary>
    Public Sub RSR232_OverTime_Exit()
        RSR232_Exit()
        Select Case RSR232Com
            Case 82
                FormClose("读频提示框")
            Case 87
                FormClose("写频提示框")
        End Select
    End Sub
    ''' <summary>
    ''' Overwrites slot 0 of the shared send buffer, so the handshake's first byte is no longer held
    ''' there.
    ''' </summary>
    Public Sub RSR232_SendCom(ByVal CloseCom As Byte)
        Rsr232SendBuffer(0) = CloseCom
        SerialPort1.Write(Rsr232SendBuffer, 0, 1)
    End Sub
    ''' <summary>
    ''' Resets page, address, state and counters to the same starting values RSR232_Start sets, and
    ''' disables Timer1. RSR232Com and ChannelNo keep their values.
    ''' </summary>
    Public Sub RSR232_Exit()
        Timer1.Enabled = False
        F_RSR232_End = False
        RSR232Time = RSR232_DELAY
        Time_Count = 0
        RSR232State = 0
        RSR232Page = 0
        RSR232Add = 0
        Rsr232Received_JS = 1
        ' DiscardNull is turned back off before the port closes, so later use of the port receives
        ' zero bytes again.
        Try : SerialPort1.DiscardNull = False : Catch ex As NotImplementedException : End Try
        If SerialPort1.IsOpen = True Then
            Try
                SerialPort1.Close()
            Catch ex As Exception
                System.Threading.Thread.Sleep(500)
                System.Windows.Forms.Application.DoEvents()
                SerialPort1.Close()
            End Try
        End If
    End Sub
    Public Sub GetWritePassword()
        ' Copies the box text unchanged; an empty box gives an empty password.
        UARTPassword = TextBox写频密码.Text
    End Sub
    ''' <summary>
    ''' Adds RSR232ByteJS to the address, carrying into the page, then compares the linear address
    ''' page * 256 + add with a limit. The limit is 17200 for 读频, 17168 for 写频, and 17360 for any
    ''' command while F_Debugging is True. Example: page 2, add 240, step 16 gives i = 256, so page
    ''' becomes 3, add 0 and the linear address 768. This method only ever sets F_RSR232_End;
    ''' RSR232_Start and RSR232_Exit clear it.
    ''' </summary>
    Public Sub GetAddress(ByVal UARTCOM As String)
        Dim i As Integer
        Select Case F_Debugging
            Case False
                ' When not debugging, any UARTCOM other than these two leaves the address
                ' unchanged.
                Select Case UARTCOM
                    Case "读频"
                        i = RSR232Add
                        i = i + RSR232ByteJS
                        If i >= 256 Then
                            ' Integer division gives the carry, so a step larger than 256 can move
                            ' the page by more than one.
                            RSR232Page = RSR232Page + i \ 256
                            RSR232Add = i Mod 256
                        Else
                            RSR232Add = i
                        End If
                        ' 17200 is first reached at page 67, add 48 (67 * 256 + 48).
                        If (RSR232Page * 256 + RSR232Add) >= 17200 Then
                            F_RSR232_End = True
                        End If
                    Case "写频"
                        i = RSR232Add
                        i = i + RSR232ByteJS
                        If i >= 256 Then
                            RSR232Page = RSR232Page + i \ 256
                            RSR232Add = i Mod 256
                        Else
                            RSR232Add = i
                        End If
                        ' 17168 is page 67, add 16, which is two 16-byte blocks earlier than the
                        ' read limit.
                        If (RSR232Page * 256 + RSR232Add) >= 17168 Then
                            F_RSR232_End = True
                        End If
                End Select
            ' Debugging ignores UARTCOM and runs up to page 67, add 208 (17360).
            Case True
                i = RSR232Add
                i = i + RSR232ByteJS
                If i >= 256 Then
                    RSR232Page = RSR232Page + i \ 256
                    RSR232Add = i Mod 256
                Else
                    RSR232Add = i
                End If
                If (RSR232Page * 256 + RSR232Add) >= 17360 Then
                    F_RSR232_End = True
                End If
        End Select
    End Sub

End Class
