' Drives the serial link to a radio from a form timer and turns a finished read into form
' contents. Each tick pulls received bytes with RSR232_Receive, counts RSR232Time down and
' Time_Count up, then the flags F_UARTExit and F_RSR232_End pick between ending the session,
' finishing a transfer, or handling a timeout. A completed read decodes the shared
' Channel_Data_Byte image into the channel grid, settings controls and status bar, or into
' calibration boxes when F_Debugging is set. Timeouts step through the listed COM ports, reopening
' each and resending the opening command. FormClose lets another thread close the progress dialogs
' on the UI thread.
Imports System.Threading

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Raised on the UI thread, so ports, dialogs and controls are used directly. Receiving before
    ''' counting down and testing the flags means bytes that arrive this tick are taken in before
    ''' the timeout is judged.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Dim i As Integer
        Dim j As Integer

        j = 0

        RSR232_Receive()

        RSR232Time = RSR232Time - 1

        Time_Count = Time_Count + 1

        If F_UARTExit = True Then
            RSR232_OverTime_Exit()
        ElseIf F_RSR232_End = True Then '收发过程完成跳出

            ' RSR232Com holds the command character, and subtracting Asc("R") maps "R" to 0 and
            ' "W" (87 against 82) to 5, the two cases handled here.
            Select Case (RSR232Com - Asc("R"))
                Case 0 '读EEPROM OK 

                    读频提示框.ProgressBar读频.Value = JianDouValue
                    读频提示框.Label1.Text = "Byte:    " & String.Format("{0:D4}", JianDouValue)
                    ' The link is told "E" and torn down before any decoding, so the controls
                    ' below are filled only from the buffer already received.
                    RSR232_SendCom(Asc("E"))
                    RSR232_OverTime_Exit()

                    If F_Debugging = True Then

                        ' bp is filled in reverse so that BitConverter, little-endian on usual
                        ' Windows hardware, reads the four stored bytes most-significant first; a
                        ' stored value of 145500000 shows as 145.50000 after the division by
                        ' 1000000.
                        Dim bp As Byte() = New Byte(3) {}

                        ' Five 8-byte blocks run from &H4370 to &H4390, each a 4-byte value
                        ' followed by four single bytes; single-byte fields then follow up to
                        ' &H43B1, each shown as its decimal number.
                        j = &H4370

                        bp(3) = Channel_Data_Byte(j + 0)
                        bp(2) = Channel_Data_Byte(j + 1)
                        bp(1) = Channel_Data_Byte(j + 2)
                        bp(0) = Channel_Data_Byte(j + 3)
                        TextBox低频率.Text = String.Format("{0:000.00000}", BitConverter.ToUInt32(bp, 0) / 1000000)

                        TextBox低频率高功率.Text = Channel_Data_Byte(j + 4)
                        TextBox低频率中功率.Text = Channel_Data_Byte(j + 5)
                        TextBox低频率低功率.Text = Channel_Data_Byte(j + 6)
                        TextBox13.Text = Channel_Data_Byte(j + 7)

                        j = &H4378

                        bp(3) = Channel_Data_Byte(j + 0)
                        bp(2) = Channel_Data_Byte(j + 1)
                        bp(1) = Channel_Data_Byte(j + 2)
                        bp(0) = Channel_Data_Byte(j + 3)
                        TextBox中频率.Text = String.Format("{0:000.00000}", BitConverter.ToUInt32(bp, 0) / 1000000)

                        TextBox中频率高功率.Text = Channel_Data_Byte(j + 4)
                        TextBox中频率中功率.Text = Channel_Data_Byte(j + 5)
                        TextBox中频率低功率.Text = Channel_Data_Byte(j + 6)
                        TextBox12.Text = Channel_Data_Byte(j + 7)

                        j = &H4380

                        bp(3) = Channel_Data_Byte(j + 0)
                        bp(2) = Channel_Data_Byte(j + 1)
                        bp(1) = Channel_Data_Byte(j + 2)
                        bp(0) = Channel_Data_Byte(j + 3)
                        TextBox高频率.Text = String.Format("{0:000.00000}", BitConverter.ToUInt32(bp, 0) / 1000000)

                        TextBox高频率高功率.Text = Channel_Data_Byte(j + 4)
                        TextBox高频率中功率.Text = Channel_Data_Byte(j + 5)
                        TextBox高频率低功率.Text = Channel_Data_Byte(j + 6)
                        TextBox11.Text = Channel_Data_Byte(j + 7)

                        j = &H4388

                        bp(3) = Channel_Data_Byte(j + 0)
                        bp(2) = Channel_Data_Byte(j + 1)
                        bp(1) = Channel_Data_Byte(j + 2)
                        bp(0) = Channel_Data_Byte(j + 3)
                        TextBox4.Text = String.Format("{0:000.00000}", BitConverter.ToUInt32(bp, 0) / 1000000)

                        TextBox3.Text = Channel_Data_Byte(j + 4)
                        TextBox2.Text = Channel_Data_Byte(j + 5)
                        TextBox1.Text = Channel_Data_Byte(j + 6)
                        TextBox10.Text = Channel_Data_Byte(j + 7)

                        j = &H4390

                        bp(3) = Channel_Data_Byte(j + 0)
                        bp(2) = Channel_Data_Byte(j + 1)
                        bp(1) = Channel_Data_Byte(j + 2)
                        bp(0) = Channel_Data_Byte(j + 3)
                        TextBox5.Text = String.Format("{0:000.00000}", BitConverter.ToUInt32(bp, 0) / 1000000)

                        TextBox8.Text = Channel_Data_Byte(j + 4)
                        TextBox7.Text = Channel_Data_Byte(j + 5)
                        TextBox6.Text = Channel_Data_Byte(j + 6)
                        TextBox9.Text = Channel_Data_Byte(j + 7)

                        j = &H4398

                        TextBox调试静噪等级1级.Text = Channel_Data_Byte(j + 0)
                        TextBox调试静噪等级9级.Text = Channel_Data_Byte(j + 1)

                        j = &H439A

                        TextBox调试VOX等级1级.Text = Channel_Data_Byte(j + 0)
                        TextBox调试VOX等级9级.Text = Channel_Data_Byte(j + 1)

                        j = &H439C

                        TextBox待机低压.Text = Channel_Data_Byte(j + 0)
                        TextBox待机1级.Text = Channel_Data_Byte(j + 1)
                        TextBox待机2级.Text = Channel_Data_Byte(j + 2)

                        j = &H439F

                        TextBox发射低压.Text = Channel_Data_Byte(j + 0)
                        TextBox发射1级.Text = Channel_Data_Byte(j + 1)
                        TextBox发射2级.Text = Channel_Data_Byte(j + 2)
                        TextBox发射最高电压.Text = Channel_Data_Byte(j + 3)

                        j = &H43A3

                        TextBox宽频偏.Text = Channel_Data_Byte(j + 0)
                        TextBox宽4095MHZ频偏.Text = Channel_Data_Byte(j + 1)
                        TextBox宽4550MHZ频偏.Text = Channel_Data_Byte(j + 2)
                        TextBox窄频偏.Text = Channel_Data_Byte(j + 3)
                        TextBox窄4095MHZ频偏.Text = Channel_Data_Byte(j + 4)
                        TextBox窄4550MHZ频偏.Text = Channel_Data_Byte(j + 5)

                        j = &H43A9

                        TextBox宽DTMF幅度.Text = Channel_Data_Byte(j + 0)
                        TextBox窄DTMF幅度.Text = Channel_Data_Byte(j + 1)

                        j = &H43AB

                        TextBox宽1750幅度.Text = Channel_Data_Byte(j + 0)
                        TextBox窄1750幅度.Text = Channel_Data_Byte(j + 1)


                        j = &H43AD

                        TextBox宽CTC频偏.Text = Channel_Data_Byte(j + 0)
                        TextBox窄CTC频偏.Text = Channel_Data_Byte(j + 1)


                        j = &H43AF

                        TextBox宽DCS频偏.Text = Channel_Data_Byte(j + 0)
                        TextBox窄DCS频偏.Text = Channel_Data_Byte(j + 1)


                        j = &H43B1

                        TextBox晶体偏差.Text = Channel_Data_Byte(j + 0)

                        ' Leaving here means debugging mode never touches the channel grid or the
                        ' settings controls.
                        Exit Sub
                    End If

                    Dim ii As Integer
                    ' Channel records are 16 bytes each from C_CHAddress, with the receive
                    ' frequency at +0, transmit at +4, tone codes at +8 and +10 and flag bytes at
                    ' +12 and +13; channel 2 therefore starts at C_CHAddress + 32.
                    For ii = 0 To CHANNELNUMBER - 1
                        DataGridView1("Column接收频率", ii).Value = Channel_Freq(ii * 16 + C_CHAddress)
                        DataGridView1("Column发射频率", ii).Value = Channel_Freq(ii * 16 + C_CHAddress + 4)

                        F_None = False
                        ' A channel whose two frequency cells both come back as empty text counts
                        ' as unused and is cleared by Channel_Nop instead of having its other
                        ' columns filled.
                        If ("" = DataGridView1("Column接收频率", ii).Value) Then
                            If ("" = DataGridView1("Column发射频率", ii).Value) Then
                                F_None = True
                            End If
                        End If

                        If (F_None = True) Then
                            Channel_Nop(ii)
                        Else
                            DataGridView1("Column亚音频解码", ii).Value = CTCSSConfig(CTCSS_DCS_Freq(ii * 16 + C_CHAddress + 8))
                            DataGridView1("Column亚音频编码", ii).Value = CTCSSConfig(CTCSS_DCS_Freq(ii * 16 + C_CHAddress + 10))
                            ' Each flag field is masked out and shifted down so it starts at bit
                            ' zero, giving an index into that combo column's item list.
                            DataGridView1("Column静噪模式", ii).Value = Column静噪模式.Items.Item((Channel_Data_Byte(ii * 16 + C_CHAddress + 12) And (Bit0 Or Bit1 Or Bit2)))
                            DataGridView1("Column繁忙禁发", ii).Value = Column繁忙禁发.Items.Item((Channel_Data_Byte(ii * 16 + C_CHAddress + 12) And (Bit3 Or Bit4)) >> 3)
                            DataGridView1("ColumnDTMF", ii).Value = ColumnDTMF.Items.Item((Channel_Data_Byte(ii * 16 + C_CHAddress + 13) And Bit3) >> 3)
                            DataGridView1("Column宽窄带", ii).Value = Column宽窄带.Items.Item((Channel_Data_Byte(ii * 16 + C_CHAddress + 13) And Bit4) >> 4)
                            DataGridView1("Column发射功率", ii).Value = Column发射功率.Items.Item((Channel_Data_Byte(ii * 16 + C_CHAddress + 13) And (Bit5 Or Bit6)) >> 5)
                            DataGridView1("Column扫描添加", ii).Value = Column扫描添加.Items.Item((Channel_Data_Byte(ii * 16 + C_CHAddress + 13) And Bit7) >> 7)

                        End If
                    Next
                    ' Any exception ends filling at the failing control with the input format
                    ' message. Controls after it keep whatever they showed before.
                    Try
                        ' The first two bytes form a big-endian 16-bit number; bytes +2 to +5 are
                        ' joined with "-", " " and ":", and the last is padded to two digits, so 5
                        ' shows as 05.
                        j = &H4130

                        Dim ubt As Byte() = New Byte(1) {}

                        ubt(1) = Channel_Data_Byte(j)
                        ubt(0) = Channel_Data_Byte(j + 1)

                        ToolStripStatusLabel最后编程日期.Text = BitConverter.ToUInt16(ubt, 0) & "-" & Channel_Data_Byte(j + 2) & "-" & Channel_Data_Byte(j + 3) & " " & Channel_Data_Byte(j + 4) & ":" & String.Format("{0:D2}", Channel_Data_Byte(j + 5))

                        ' Zero picks the first item; any other value is matched by its decimal
                        ' text, and no match gives IndexOf's -1, which leaves the box with no
                        ' selection.
                        If Channel_Data_Byte(j + 7) = 0 Then
                            ComboBox超时禁发.SelectedIndex = 0
                        Else
                            ComboBox超时禁发.SelectedIndex = ComboBox超时禁发.Items.IndexOf(Channel_Data_Byte(j + 7).ToString())
                        End If
                        ComboBox扫描恢复.SelectedIndex = Channel_Data_Byte(j + 8)
                        ComboBox优先信道.SelectedIndex = Channel_Data_Byte(j + 10)
                        CheckBox按键音.Checked = CBool(Channel_Data_Byte(j + 11))
                        CheckBox省电.Checked = CBool(Channel_Data_Byte(j + 12))
                        ComboBox静噪等级.SelectedIndex = Channel_Data_Byte(j + 13)
                        CheckBox声控开关.Checked = CBool(Channel_Data_Byte(j + 14))
                        ' This and several later boxes store 1-based indexes: 1 selects the first
                        ' item, and a stored 0 becomes -1, no selection.
                        ComboBox声控增益.SelectedIndex = Channel_Data_Byte(j + 15) - 1

                        j = &H4140

                        ubt(1) = Channel_Data_Byte(j)
                        ubt(0) = Channel_Data_Byte(j + 1)
                        ' A big-endian 16-bit value counted in steps of 500: 1500 gives cr = 3 and
                        ' selects index 2. CInt rounds a value between steps to the nearest whole
                        ' number, halves going to even, so 1750 gives 4 and index 3.
                        Dim cr As Double = BitConverter.ToUInt16(ubt, 0) / 500

                        ComboBox声控延时时间.SelectedIndex = CInt(cr - 1)

                        CheckBox信道播报.Checked = CBool(Channel_Data_Byte(j + 3))
                        CheckBox自动联系.Checked = CBool(Channel_Data_Byte(j + 4))
                        ComboBox自动联系身份.SelectedIndex = Channel_Data_Byte(j + 5)
                        ComboBox尾音消除.SelectedIndex = Channel_Data_Byte(j + 6) - 1
                        ComboBox语音报号.SelectedIndex = Channel_Data_Byte(j + 7)
                        ComboBox紧急呼叫开关.SelectedIndex = Channel_Data_Byte(j + 8) - 1
                        CheckBox拒绝紧急报警.Checked = CBool(Channel_Data_Byte(j + 9))
                        ComboBox侧键1短按.SelectedIndex = Channel_Data_Byte(j + 10)
                        ' A value of 4 or more is reduced by 4 in Channel_Data_Byte itself, so the
                        ' change stays in the buffer for any later use. A stored 5 selects index
                        ' 1, while 9 only drops to 5, and an index beyond the list throws into the
                        ' Catch.
                        If Channel_Data_Byte(j + 11) >= 4 Then
                            Channel_Data_Byte(j + 11) -= 4
                        End If
                        ComboBox侧键1长按.SelectedIndex = Channel_Data_Byte(j + 11)
                        ComboBox侧键2短按.SelectedIndex = Channel_Data_Byte(j + 12)
                        If Channel_Data_Byte(j + 13) >= 4 Then
                            Channel_Data_Byte(j + 13) -= 4
                        End If
                        ComboBox侧键2长按.SelectedIndex = Channel_Data_Byte(j + 13)
                        CheckBox开机提示音.Checked = CBool(Channel_Data_Byte(j + 14))
                        CheckBox1750.Checked = CBool(Channel_Data_Byte(j + 15))


                        j = &H4150

                        ComboBox1750信令.SelectedIndex = Channel_Data_Byte(j + 0) - 1
                        CheckBox耳语.Checked = CBool(Channel_Data_Byte(j + 1))
                        ' These boxes hold their values as text, so each number is found by
                        ' matching its decimal string rather than being used as an index.
                        ComboBox主机发码间隔.SelectedIndex = ComboBox主机发码间隔.Items.IndexOf(Channel_Data_Byte(j + 2).ToString())
                        ComboBox从机超时时间.SelectedIndex = ComboBox从机超时时间.Items.IndexOf(Channel_Data_Byte(j + 3).ToString())
                        ComboBox从机报警间隔.SelectedIndex = ComboBox从机报警间隔.Items.IndexOf(Channel_Data_Byte(j + 4).ToString())

                        j = &H4170

                        CheckBox侧音.Checked = CBool(Channel_Data_Byte(j + 0))
                        ComboBox双音码延时时间.SelectedIndex = ComboBox双音码延时时间.Items.IndexOf(Channel_Data_Byte(j + 1).ToString())
                        ComboBox双音码静音时间.SelectedIndex = ComboBox双音码静音时间.Items.IndexOf(Channel_Data_Byte(j + 2).ToString())

                        ' Each of these three settings is a big-endian byte pair turned into a
                        ' 16-bit number and then matched by its text.
                        ubt(1) = Channel_Data_Byte(j + 3)
                        ubt(0) = Channel_Data_Byte(j + 4)
                        ComboBox首位码延时时间.SelectedIndex = ComboBox首位码延时时间.Items.IndexOf(BitConverter.ToUInt16(ubt, 0).ToString())

                        ubt(1) = Channel_Data_Byte(j + 5)
                        ubt(0) = Channel_Data_Byte(j + 6)
                        ComboBox预载波时间.SelectedIndex = ComboBox预载波时间.Items.IndexOf(BitConverter.ToUInt16(ubt, 0).ToString())

                        ubt(1) = Channel_Data_Byte(j + 7)
                        ubt(0) = Channel_Data_Byte(j + 8)
                        ComboBox特殊码延时.SelectedIndex = ComboBox特殊码延时.Items.IndexOf(BitConverter.ToUInt16(ubt, 0).ToString())

                        ComboBoxPTTID.SelectedIndex = Channel_Data_Byte(j + 9) - 1

                        j = &H4190

                        ' Sixteen 19-byte entries start at &H4190. The digits start at +1, their
                        ' length is at +12, and a 6-byte alias is at +13, its padding zero bytes
                        ' trimmed. Encoding.Default is the
                        ' machine's ANSI code page, so the alias text depends on the local system.
                        For i = 0 To &HF
                            DataGridView2("Column别名", i).Value = System.Text.Encoding.Default.GetString(Channel_Data_Byte, i * 19 + j + 13, 6).TrimEnd(Chr(0))
                            ' Get_DTMF is given the entry's digit start and the length byte at
                            ' +12.
                            DataGridView2("ColumnDTMF码", i).Value = Get_DTMF(i * 19 + (j + 1), Channel_Data_Byte(i * 19 + j + 12))
                        Next

                        j = &H42C0

                        ' Byte +1 maps 0 and hex A to F onto items 0 to 6; any other value falls
                        ' back to item 0.
                        Select Case Channel_Data_Byte(j + 1)
                            Case 0
                                ComboBox组码.SelectedIndex = 0
                            Case &HA
                                ComboBox组码.SelectedIndex = 1
                            Case &HB
                                ComboBox组码.SelectedIndex = 2
                            Case &HC
                                ComboBox组码.SelectedIndex = 3
                            Case &HD
                                ComboBox组码.SelectedIndex = 4
                            Case &HE
                                ComboBox组码.SelectedIndex = 5
                            Case &HF
                                ComboBox组码.SelectedIndex = 6
                            Case Else
                                ComboBox组码.SelectedIndex = 0
                        End Select
                        ComboBox自动复位时间.SelectedIndex = Channel_Data_Byte(j + 2)
                        CheckBox发送ANI.Checked = CBool(Channel_Data_Byte(j + 3))
                        ComboBoxDTMF工作状态.SelectedIndex = Channel_Data_Byte(j + 4)

                        ' Each code field pairs a digit start with a separate length byte: digits
                        ' from +5 with the length at +15 here, then from &H42D0 with the length at
                        ' +10, and from &H42DB with the length at +21.
                        TextBox遥晕.Text = Get_DTMF(j + 5, Channel_Data_Byte(j + 15))

                        j = &H42D0

                        TextBox遥毙.Text = Get_DTMF(j + 0, Channel_Data_Byte(j + 10))
                        TextBox激活.Text = Get_DTMF(j + 11, Channel_Data_Byte(j + 10 + 11))

                        j = &H42F0

                        ' Digits start at &H42F1 and their length sits at &H42FB.
                        TextBoxPTTID码.Text = Get_DTMF(j + 1, Channel_Data_Byte(j + 11))

                        j = &H4310

                        ' Twelve bytes from &H4314 are decoded as ANSI text for the version label,
                        ' padding bytes included.
                        ToolStripStatusLabel版本.Text = System.Text.Encoding.Default.GetString(Channel_Data_Byte, j + 4, 12)
                        ToolStripStatusLabel序列号.Text = SerialNumber
                        ' The model entry is found by building text such as 136-174MHz from a
                        ' MinFreq of 13600000 and a MaxFreq of 17400000; a range with no matching
                        ' entry leaves no selection.
                        ComboBox机型.SelectedIndex = ComboBox机型.Items.IndexOf(MinFreq / 100000 & "-" & MaxFreq / 100000 & "MHz")

                    Catch ex As Exception
                        ' A message appears only for the three listed language codes; with any
                        ' other value the exception passes without notice.
                        Select Case Language
                            Case "en"
                                MsgBox("Input data format is wrong", MsgBoxStyle.Exclamation, Type)
                            Case "zh-CHS"
                                MsgBox("输入的数据格式不对", MsgBoxStyle.Exclamation, Type)
                            Case "zh-CHT"
                                MsgBox("输入的数据格式不对", MsgBoxStyle.Exclamation, Type)
                        End Select
                    End Try

                ' Write completion shows the final progress, then sends "E" and closes the session
                ' as the read case does, with nothing decoded.
                Case 5 'ok
                    写频提示框.ProgressBar写频.Value = JianDouValue
                    写频提示框.Label1.Text = "Byte:    " & String.Format("{0:D4}", JianDouValue)

                    RSR232_SendCom(Asc("E"))
                    RSR232_OverTime_Exit()

            End Select

        Else


            ' The countdown reached zero with no end flag, and each such expiry counts one
            ' attempt. With 3 ports listed, the fourth expiry stops the timer and gives up.
            If 0 = RSR232Time Then

                COM_Count = COM_Count + 1
                If COM_Count > COMToolStripMenuItem.ComboBox.Items.Count Then
                    Timer1.Enabled = False

                    Select Case Language
                        Case "en"
                            MsgBox("Transmission interruption, please check connections and try again!!!", MsgBoxStyle.Exclamation, Type)
                        Case "zh-CHS"
                            MsgBox("传输中断请检测线路连接后重试!!!", MsgBoxStyle.Exclamation, Type)
                        Case "zh-CHT"
                            MsgBox("傳輸中斷請檢測線路連接後重試!!!", MsgBoxStyle.Exclamation, Type)
                    End Select

                    ' "E" is sent only while the port is open, since a closed port cannot be
                    ' written.
                    If SerialPort1.IsOpen Then RSR232_SendCom(Asc("E"))
                    RSR232_OverTime_Exit()
                    Exit Sub
                End If


                ' Only state 0, the opening handshake, moves on to another port. In later states
                ' the countdown is set to 2, so the next expiry comes two ticks later and adds one
                ' more to the give-up count.
                Select Case (RSR232State)
                    Case 0
                        ' A NotImplementedException from the DiscardNull setter is ignored, so the
                        ' port switch still goes ahead.
                        Try : SerialPort1.DiscardNull = True : Catch ex As NotImplementedException : End Try

                        If SerialPort1.IsOpen Then
                            ' Sleep blocks the UI thread, so DoEvents lets pending window messages
                            ' run before the port is closed.
                            Thread.Sleep(500) '延时500ms，确保串口IDLE ok
                            Application.DoEvents()
                            SerialPort1.Close()
                        End If

                        '切换下一个COm口打开
                        COM_SelectIndex = COM_SelectIndex + 1

                        ' After the last listed port the index wraps to the first, so ports are
                        ' tried in a cycle.
                        If COM_SelectIndex >= COMToolStripMenuItem.ComboBox.Items.Count Then
                            COM_SelectIndex = 0
                        End If

                        COMToolStripMenuItem.ComboBox.SelectedIndex = COM_SelectIndex
                        ToolStripStatusLabel端口.Text = COMToolStripMenuItem.ComboBox.Text

                        ' The port name comes from the combo's text, so the list entries must be
                        ' names that SerialPort accepts.
                        SerialPort1.PortName = COMToolStripMenuItem.ComboBox.Text
                        '打开串口
                        RSR232Time = RSR232_DELAY
                        ' A port that cannot be opened is skipped: its countdown ends at the next
                        ' tick, which counts one attempt and moves on to the next port.
                        Try
                            SerialPort1.Open()
                        Catch ex As Exception
                            RSR232Time = 1
                            Exit Sub
                        End Try


                        ' Clearing F_UART_RX_State0 before the first send keeps the 128-tick
                        ' resend below going until a reply sets it.
                        F_UART_RX_State0 = False

                        RSR232State = 0

                        RSR232_Send_First()

                    Case Else
                        RSR232Time = 2

                End Select


            ElseIf RSR232State = 0 Then

                ' The opening send repeats every 128 ticks until a reply sets F_UART_RX_State0.
                If (Time_Count >= 128) Then
                    Time_Count = 0

                    If Not F_UART_RX_State0 Then
                        RSR232_Send_First()
                    End If
                End If

            ElseIf RSR232State = 3 Then

                ' State 3 is mid-transfer: each tick only refreshes the open progress dialog from
                ' JianDouValue, without touching the link.
                Select Case (RSR232Com - Asc("R"))
                    Case 0 '读EEPROM OK 

                        读频提示框.ProgressBar读频.Value = JianDouValue
                        读频提示框.Label1.Text = "Byte:    " & String.Format("{0:D4}", JianDouValue)

                    Case 5 'Write OK
                        写频提示框.ProgressBar写频.Value = JianDouValue
                        写频提示框.Label1.Text = "Byte:    " & String.Format("{0:D4}", JianDouValue)
                End Select

            End If

        End If

    End Sub

    Sub FormClose(ByVal name As String)
        ' Invoke runs CloseForm on the form's UI thread and waits for it to finish, so the dialogs
        ' are closed on the thread that owns them.
        Me.Invoke(New DelegateForm(AddressOf CloseForm), New Object() {name})
    End Sub

    ''' <summary>
    ''' Re-enables the dialog's button and zeroes its bar before closing it; any name other than the
    ''' two dialog names does nothing.
    ''' </summary>
    Sub CloseForm(ByVal name As String)
        Select Case name
            Case "读频提示框"
                读频提示框.Button1.Enabled = True
                读频提示框.ProgressBar读频.Value = 0
                读频提示框.Close()

            Case "写频提示框"
                写频提示框.Button1.Enabled = True
                写频提示框.ProgressBar写频.Value = 0
                写频提示框.Close()
        End Select
    End Sub


End Class
