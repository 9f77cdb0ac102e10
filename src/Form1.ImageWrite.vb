' Builds the radio's memory image in the shared Channel_Data_Byte buffer from the form's controls
' so that it can be written out. Channel rows from DataGridView1 are packed first into 16-byte
' records at C_CHAddress, outside any error handling. The Try block then fills fixed addresses
' from &H4130 upward with settings, the DTMF list from DataGridView2, the DTMF codes and the
' calibration table. POS is updated before each section, so the catch handler can tell from it
' whether a failure came from the calibration part. Channel_Freq_Write, CTCSS_DCS_Freq_Write,
' DTMFCode_Write and CHStatus_Write are handed absolute offsets into that same buffer.
Imports System.Text
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Packs the channel grid, DTMF list, options and calibration values into Channel_Data_Byte,
    ''' then stamps the time. Any value that fails to convert inside the Try stops packing at that
    ''' point: the input format message is shown and False returned, so the caller writes nothing.
    ''' Only the engineering write sends the calibration block from &amp;H4370; any other write still
    ''' gets True when the failing value is there.
    ''' </summary>
    Function Channel_Data_Write() As Boolean
        ' delay holds the 16-bit timing values read from combo text before they are split into two
        ' bytes.
        Dim i, j, delay As Integer
        Dim tp(16) As Byte
        Dim a() As Byte
        ' Clears indexes 0 through 20480 (20481 bytes), so any address the code below does not
        ' set, such as byte 9 of the &H4130 block or byte 2 of the &H4140 block, is 0 in the
        ' image.
        For i = 0 To 20480
            Channel_Data_Byte(i) = 0
        Next
        ' Each channel i owns 16 bytes at C_CHAddress + i*16; for channel 2 (i = 1) that is
        ' C_CHAddress+16 to +31.
        For i = 0 To CHANNELNUMBER - 1
            ' F_None is a shared field reset for every row; a row counts as empty only when both
            ' the receive and transmit cells equal the empty string.
            F_None = False
            If "" = DataGridView1.Item("Column接收频率", i).Value Then
                If "" = DataGridView1.Item("Column发射频率", i).Value Then
                    F_None = True
                End If
            End If
            If F_None Then

                ' An empty channel gets &HFF in all 16 bytes and the 删除 status under its 1-based
                ' channel number.
                For j = 0 To 15
                    Channel_Data_Byte(i * 16 + C_CHAddress + j) = &HFF
                Next

                CHStatus_Write(i + 1, "删除", C_CHSaveTabAddress)
            Else
                ' Bytes 0-3 take the receive frequency, 4-7 the transmit frequency, 8-9 the decode
                ' tone and 10-11 the encode tone, each packed by its helper at the given offset.
                Channel_Freq_Write(i * 16 + C_CHAddress, DataGridView1.Item("Column接收频率", i).Value)
                Channel_Freq_Write(i * 16 + C_CHAddress + 4, DataGridView1.Item("Column发射频率", i).Value)
                CTCSS_DCS_Freq_Write(i * 16 + C_CHAddress + 8, DataGridView1.Item("Column亚音频解码", i).Value)
                CTCSS_DCS_Freq_Write(i * 16 + C_CHAddress + 10, DataGridView1.Item("Column亚音频编码", i).Value)
                ' Byte 12 holds the squelch mode list index in its low bits and the busy-lock
                ' index from bit 3; indexes 1 and 1 give 1 + 8 = 9.
                Channel_Data_Byte(i * 16 + C_CHAddress + 12) = Column静噪模式.Items.IndexOf(DataGridView1.Item("Column静噪模式", i).Value)
                Channel_Data_Byte(i * 16 + C_CHAddress + 12) += Column繁忙禁发.Items.IndexOf(DataGridView1.Item("Column繁忙禁发", i).Value) << 3
                ' Byte 13 combines DTMF at bit 3, bandwidth at bit 4, power from bit 5 and scan
                ' add at bit 7; DTMF 1, bandwidth 1, power 2 and scan 1 give 8 + 16 + 64 + 128 =
                ' 216.
                Channel_Data_Byte(i * 16 + C_CHAddress + 13) = ColumnDTMF.Items.IndexOf(DataGridView1.Item("ColumnDTMF", i).Value) << 3
                Channel_Data_Byte(i * 16 + C_CHAddress + 13) += Column宽窄带.Items.IndexOf(DataGridView1.Item("Column宽窄带", i).Value) << 4
                Channel_Data_Byte(i * 16 + C_CHAddress + 13) += Column发射功率.Items.IndexOf(DataGridView1.Item("Column发射功率", i).Value) << 5
                Channel_Data_Byte(i * 16 + C_CHAddress + 13) += Column扫描添加.Items.IndexOf(DataGridView1.Item("Column扫描添加", i).Value) << 7

                CHStatus_Write(i + 1, "添加", C_CHSaveTabAddress)
            End If
        Next

        '当前写入到的POS坐标
        Dim POS As Integer
        ' Everything from here runs inside the Try, so a conversion that throws stops packing at
        ' that field and leaves every later field at 0.
        Try

            '-------------------------------------------------------------
            POS = &H4130
            ' Multi-byte values are stored high byte first: BitConverter puts the low byte at
            ' index 0 on a little-endian machine, so a(1) goes to the lower address.
            a = BitConverter.GetBytes(Now.Year)
            Channel_Data_Byte(POS) = a(1)
            Channel_Data_Byte(POS + 1) = a(0)
            a = BitConverter.GetBytes(Now.Month)
            Channel_Data_Byte(POS + 2) = a(0)
            a = BitConverter.GetBytes(Now.Day)
            Channel_Data_Byte(POS + 3) = a(0)
            a = BitConverter.GetBytes(Now.Hour)
            Channel_Data_Byte(POS + 4) = a(0)
            a = BitConverter.GetBytes(Now.Minute)
            Channel_Data_Byte(POS + 5) = a(0)
            Channel_Data_Byte(POS + 6) = 0

            ' The timeout is stored as index*30, so index 3 becomes 90; a result above 255 or
            ' below 0 cannot be narrowed to a byte and throws into the catch.
            Channel_Data_Byte(POS + 7) = ComboBox超时禁发.SelectedIndex * 30
            Channel_Data_Byte(POS + 8) = ComboBox扫描恢复.SelectedIndex
            Channel_Data_Byte(POS + 10) = ComboBox优先信道.SelectedIndex
            Channel_Data_Byte(POS + 11) = Get_Flag(CheckBox按键音.Checked)
            Channel_Data_Byte(POS + 12) = Get_Flag(CheckBox省电.Checked)
            Channel_Data_Byte(POS + 13) = ComboBox静噪等级.SelectedIndex
            Channel_Data_Byte(POS + 14) = Get_Flag(CheckBox声控开关.Checked)
            ' Several combos store SelectedIndex + 1, so their first item appears as 1 in the
            ' image rather than 0.
            Channel_Data_Byte(POS + 15) = ComboBox声控增益.SelectedIndex + 1
            '-------------------------------------------------------------
            POS = &H4140

            ' The delay is (index+1)*500 held as a UInt16; index 2 gives 1500 = &H05DC, written as
            ' &H05 then &HDC.
            Dim tt16 As UInt16 = ComboBox声控延时时间.SelectedIndex + 1
            tt16 *= 500
            a = BitConverter.GetBytes(tt16)
            Channel_Data_Byte(POS) = a(1)
            Channel_Data_Byte(POS + 1) = a(0)
            Channel_Data_Byte(POS + 3) = Get_Flag(CheckBox信道播报.Checked)

            Channel_Data_Byte(POS + 4) = Get_Flag(CheckBox自动联系.Checked)
            Channel_Data_Byte(POS + 5) = ComboBox自动联系身份.SelectedIndex
            Channel_Data_Byte(POS + 6) = ComboBox尾音消除.SelectedIndex + 1
            Channel_Data_Byte(POS + 7) = ComboBox语音报号.SelectedIndex

            Channel_Data_Byte(POS + 8) = ComboBox紧急呼叫开关.SelectedIndex + 1

            Channel_Data_Byte(POS + 9) = Get_Flag(CheckBox拒绝紧急报警.Checked)


            Channel_Data_Byte(POS + 10) = ComboBox侧键1短按.SelectedIndex

            Channel_Data_Byte(POS + 11) = ComboBox侧键1长按.SelectedIndex

            ' For the long-press keys, list indexes 0 and 1 are stored as they are while index 2
            ' and up are shifted by 4, so index 2 becomes 6 and the values 2-5 are never written.
            If Channel_Data_Byte(POS + 11) >= 2 Then
                Channel_Data_Byte(POS + 11) += 4
            End If
            Channel_Data_Byte(POS + 12) = ComboBox侧键2短按.SelectedIndex
            Channel_Data_Byte(POS + 13) = ComboBox侧键2长按.SelectedIndex
            If Channel_Data_Byte(POS + 13) >= 2 Then
                Channel_Data_Byte(POS + 13) += 4
            End If
            Channel_Data_Byte(POS + 14) = Get_Flag(CheckBox开机提示音.Checked)
            Channel_Data_Byte(POS + 15) = Get_Flag(CheckBox1750.Checked)
            '-------------------------------- --------------------------
            POS = &H4150
            Channel_Data_Byte(POS + 0) = ComboBox1750信令.SelectedIndex + 1
            Channel_Data_Byte(POS + 1) = Get_Flag(CheckBox耳语.Checked)
            ' These assign the combo Text straight to a byte through VB's implicit string
            ' conversion; non-numeric text or a number over 255 throws into the catch.
            Channel_Data_Byte(POS + 2) = ComboBox主机发码间隔.Text
            Channel_Data_Byte(POS + 3) = ComboBox从机超时时间.Text
            Channel_Data_Byte(POS + 4) = ComboBox从机报警间隔.Text

            Dim tt32 As UInt32
            ' MinFreq and MaxFreq are each multiplied by 10 and stored as 4-byte big-endian values
            ' at +5 and +9.
            tt32 = MinFreq * 10
            a = BitConverter.GetBytes(tt32)
            Channel_Data_Byte(POS + 5) = a(3)
            Channel_Data_Byte(POS + 6) = a(2)
            Channel_Data_Byte(POS + 7) = a(1)
            Channel_Data_Byte(POS + 8) = a(0)

            tt32 = MaxFreq * 10

            a = BitConverter.GetBytes(tt32)

            Channel_Data_Byte(POS + 9) = a(3)
            Channel_Data_Byte(POS + 10) = a(2)
            Channel_Data_Byte(POS + 11) = a(1)
            Channel_Data_Byte(POS + 12) = a(0)

            POS = &H4170
            Channel_Data_Byte(POS + 0) = Get_Flag(CheckBox侧音.Checked)
            Channel_Data_Byte(POS + 1) = ComboBox双音码延时时间.Text
            Channel_Data_Byte(POS + 2) = ComboBox双音码静音时间.Text
            ' The three delays at +3, +5 and +7 are read as Integer and only their two low bytes
            ' are written, high first, so 300 = &H012C becomes &H01, &H2C.
            delay = ComboBox首位码延时时间.Text
            a = BitConverter.GetBytes(delay)
            Channel_Data_Byte(POS + 3) = a(1)
            Channel_Data_Byte(POS + 4) = a(0)
            delay = ComboBox预载波时间.Text
            a = BitConverter.GetBytes(delay)
            Channel_Data_Byte(POS + 5) = a(1)
            Channel_Data_Byte(POS + 6) = a(0)
            delay = ComboBox特殊码延时.Text
            a = BitConverter.GetBytes(delay)
            Channel_Data_Byte(POS + 7) = a(1)
            Channel_Data_Byte(POS + 8) = a(0)
            Channel_Data_Byte(POS + 9) = ComboBoxPTTID.SelectedIndex + 1
            '-------------------------------------------------------------
            POS = &H4190
            ' End_pos stays 255 when no DTMF entry has a code; otherwise it takes the index of the
            ' first entry that has one.
            Dim End_pos As Integer = 255
            ' Sixteen 19-byte entries run from &H4190: byte 0 is the 1-based number, the code
            ' starts at byte 1, byte 11 is cleared, byte 12 is the code length and the alias
            ' starts at byte 13; entry 15 ends at &H42BF, just before &H42C0.
            For i = 0 To 15
                Channel_Data_Byte(i * 19 + POS) = i + 1
                DTMFCode_Write(i * 19 + POS + 1, DataGridView2.Item("ColumnDTMF码", i).Value)
                'DTMF号码选择
                If DataGridView2.Item("ColumnDTMF码", i).Value = "" Then
                    ' An entry without a code keeps length 0 in byte 12 and is marked 删除 in the
                    ' status table at &H417A under the same 1-based number.
                    Channel_Data_Byte(12 + i * 19 + POS) = &H0
                    Channel_Data_Byte(11 + i * 19 + POS) = &H0
                    CHStatus_Write(i + 1, "删除", &H417A)
                Else
                    If End_pos = 255 Then End_pos = i
                    Channel_Data_Byte(11 + i * 19 + POS) = &H0
                    Channel_Data_Byte(12 + i * 19 + POS) = DataGridView2.Item("ColumnDTMF码", i).Value.Length
                    CHStatus_Write(i + 1, "添加", &H417A)
                End If
                '写入DTMF码列表数据
                If DataGridView2.Item("Column别名", i).Value = "" Then
                Else
                    ' The alias is encoded with the system default code page and copied into the
                    ' buffer at byte 13 of the entry; the character count, not the byte count, is
                    ' passed as the length.
                    Encoding.Default.GetBytes(DataGridView2.Item("Column别名", i).Value, 0, DataGridView2.Item("Column别名", i).Value.ToString.Length, Channel_Data_Byte, i * 19 + POS + 13)
                End If
            Next
            POS = &H42C0
            Channel_Data_Byte(POS) = End_pos
            ' Index 0 stores 0 and indexes 1-6 map to &HA-&HF; any other index, including -1 for
            ' no selection, also stores 0.
            Select Case ComboBox组码.SelectedIndex
                Case 0
                    Channel_Data_Byte(POS + 1) = 0
                Case 1
                    Channel_Data_Byte(POS + 1) = &HA
                Case 2
                    Channel_Data_Byte(POS + 1) = &HB
                Case 3
                    Channel_Data_Byte(POS + 1) = &HC
                Case 4
                    Channel_Data_Byte(POS + 1) = &HD
                Case 5
                    Channel_Data_Byte(POS + 1) = &HE
                Case 6
                    Channel_Data_Byte(POS + 1) = &HF
                Case Else
                    Channel_Data_Byte(POS + 1) = 0
            End Select
            Channel_Data_Byte(POS + 2) = ComboBox自动复位时间.SelectedIndex

            Channel_Data_Byte(POS + 3) = Get_Flag(CheckBox发送ANI.Checked)
            Channel_Data_Byte(POS + 4) = ComboBoxDTMF工作状态.SelectedIndex
            ' In each code block an empty text box stores only a zero length; otherwise the digits
            ' go in through DTMFCode_Write and the text length goes in the length byte, here code
            ' at +5 and length at +15.
            If TextBox遥晕.Text = "" Then
                Channel_Data_Byte(POS + 15) = 0
            Else
                DTMFCode_Write(POS + 5, TextBox遥晕.Text)
                Channel_Data_Byte(POS + 15) = TextBox遥晕.Text.Length
            End If

            ' At &H42D0 the first code starts at +0 with its length at +10, and the second starts
            ' at +11 with its length at +21 (&H42E5).
            POS = &H42D0
            If TextBox遥毙.Text = "" Then
                Channel_Data_Byte(POS + 10) = 0
            Else
                DTMFCode_Write(POS + 0, TextBox遥毙.Text)
                Channel_Data_Byte(POS + 10) = TextBox遥毙.Text.Length
            End If
            If TextBox激活.Text = "" Then
                Channel_Data_Byte(POS + 10 + 11) = 0
            Else
                DTMFCode_Write(POS + 11, TextBox激活.Text)
                Channel_Data_Byte(POS + 10 + 11) = TextBox激活.Text.Length
            End If
            ' The PTTID code starts at &H42F1 and its length sits at &H42FB.
            POS = &H42F0
            If TextBoxPTTID码.Text = "" Then
                Channel_Data_Byte(POS + 11) = 0
            Else
                DTMFCode_Write(POS + 1, TextBoxPTTID码.Text)
                Channel_Data_Byte(POS + 11) = TextBoxPTTID码.Text.Length
            End If

            ' Five 8-byte calibration rows sit at &H4370, &H4378, &H4380, &H4388 and &H4390: a
            ' frequency in MHz scaled to Hz as a big-endian UInt32, then four single-byte values;
            ' 400 MHz gives 400000000 = &H17D78400, stored 17 D7 84 00.
            POS = &H4370
            ' CDbl parses with the current culture; an empty box, or a frequency above about
            ' 4294.967 MHz that overflows UInt32, ends in the catch.
            tt32 = CDbl(TextBox低频率.Text) * 1000000.0
            tp = BitConverter.GetBytes(tt32)
            Channel_Data_Byte(POS + 0) = tp(3)
            Channel_Data_Byte(POS + 1) = tp(2)
            Channel_Data_Byte(POS + 2) = tp(1)
            Channel_Data_Byte(POS + 3) = tp(0)
            Channel_Data_Byte(POS + 4) = TextBox低频率高功率.Text
            Channel_Data_Byte(POS + 5) = TextBox低频率中功率.Text
            Channel_Data_Byte(POS + 6) = TextBox低频率低功率.Text
            Channel_Data_Byte(POS + 7) = TextBox13.Text

            POS = &H4378
            tt32 = CDbl(TextBox中频率.Text) * 1000000.0
            tp = BitConverter.GetBytes(tt32)
            Channel_Data_Byte(POS + 0) = tp(3)
            Channel_Data_Byte(POS + 1) = tp(2)
            Channel_Data_Byte(POS + 2) = tp(1)
            Channel_Data_Byte(POS + 3) = tp(0)
            Channel_Data_Byte(POS + 4) = TextBox中频率高功率.Text
            Channel_Data_Byte(POS + 5) = TextBox中频率中功率.Text
            Channel_Data_Byte(POS + 6) = TextBox中频率低功率.Text
            Channel_Data_Byte(POS + 7) = TextBox12.Text

            POS = &H4380
            tt32 = CDbl(TextBox高频率.Text) * 1000000.0
            tp = BitConverter.GetBytes(tt32)
            Channel_Data_Byte(POS + 0) = tp(3)
            Channel_Data_Byte(POS + 1) = tp(2)
            Channel_Data_Byte(POS + 2) = tp(1)
            Channel_Data_Byte(POS + 3) = tp(0)
            Channel_Data_Byte(POS + 4) = TextBox高频率高功率.Text
            Channel_Data_Byte(POS + 5) = TextBox高频率中功率.Text
            Channel_Data_Byte(POS + 6) = TextBox高频率低功率.Text
            Channel_Data_Byte(POS + 7) = TextBox11.Text

            POS = &H4388
            tt32 = CDbl(TextBox4.Text) * 1000000.0
            tp = BitConverter.GetBytes(tt32)
            Channel_Data_Byte(POS + 0) = tp(3)
            Channel_Data_Byte(POS + 1) = tp(2)
            Channel_Data_Byte(POS + 2) = tp(1)
            Channel_Data_Byte(POS + 3) = tp(0)
            Channel_Data_Byte(POS + 4) = TextBox3.Text
            Channel_Data_Byte(POS + 5) = TextBox2.Text
            Channel_Data_Byte(POS + 6) = TextBox1.Text
            Channel_Data_Byte(POS + 7) = TextBox10.Text

            POS = &H4390
            tt32 = CDbl(TextBox5.Text) * 1000000.0
            tp = BitConverter.GetBytes(tt32)
            Channel_Data_Byte(POS + 0) = tp(3)
            Channel_Data_Byte(POS + 1) = tp(2)
            Channel_Data_Byte(POS + 2) = tp(1)
            Channel_Data_Byte(POS + 3) = tp(0)
            Channel_Data_Byte(POS + 4) = TextBox8.Text
            Channel_Data_Byte(POS + 5) = TextBox7.Text
            Channel_Data_Byte(POS + 6) = TextBox6.Text
            Channel_Data_Byte(POS + 7) = TextBox9.Text

            ' The remaining single-byte calibration values are packed back to back from &H4398 to
            ' &H43B1 with no gaps between the groups.
            POS = &H4398
            Channel_Data_Byte(POS + 0) = TextBox调试静噪等级1级.Text
            Channel_Data_Byte(POS + 1) = TextBox调试静噪等级9级.Text
            POS = &H439A
            Channel_Data_Byte(POS + 0) = TextBox调试VOX等级1级.Text
            Channel_Data_Byte(POS + 1) = TextBox调试VOX等级9级.Text
            POS = &H439C
            Channel_Data_Byte(POS + 0) = TextBox待机低压.Text
            Channel_Data_Byte(POS + 1) = TextBox待机1级.Text
            Channel_Data_Byte(POS + 2) = TextBox待机2级.Text
            POS = &H439F
            Channel_Data_Byte(POS + 0) = TextBox发射低压.Text
            Channel_Data_Byte(POS + 1) = TextBox发射1级.Text
            Channel_Data_Byte(POS + 2) = TextBox发射2级.Text
            Channel_Data_Byte(POS + 3) = TextBox发射最高电压.Text
            POS = &H43A3
            Channel_Data_Byte(POS + 0) = TextBox宽频偏.Text
            Channel_Data_Byte(POS + 1) = TextBox宽4095MHZ频偏.Text
            Channel_Data_Byte(POS + 2) = TextBox宽4550MHZ频偏.Text
            Channel_Data_Byte(POS + 3) = TextBox窄频偏.Text
            Channel_Data_Byte(POS + 4) = TextBox窄4095MHZ频偏.Text
            Channel_Data_Byte(POS + 5) = TextBox窄4550MHZ频偏.Text
            POS = &H43A9
            Channel_Data_Byte(POS + 0) = TextBox宽DTMF幅度.Text
            Channel_Data_Byte(POS + 1) = TextBox窄DTMF幅度.Text
            POS = &H43AB
            Channel_Data_Byte(POS + 0) = TextBox宽1750幅度.Text
            Channel_Data_Byte(POS + 1) = TextBox窄1750幅度.Text
            POS = &H43AD
            Channel_Data_Byte(POS + 0) = TextBox宽CTC频偏.Text
            Channel_Data_Byte(POS + 1) = TextBox窄CTC频偏.Text
            POS = &H43AF
            Channel_Data_Byte(POS + 0) = TextBox宽DCS频偏.Text
            Channel_Data_Byte(POS + 1) = TextBox窄DCS频偏.Text
            POS = &H43B1
            Channel_Data_Byte(POS + 0) = TextBox晶体偏差.Text
            ' Reaching this line means every field converted; the catch below can also return
            ' True, but only for failures in the calibration part.
            Return True
        Catch ex As Exception
            ' POS still holds the start of the section being packed, so a failure at &H4370 or
            ' later returns True with no message unless F_Debugging is set, while an earlier
            ' failure always leads to False.
            If POS >= &H4370 And Not F_Debugging Then Return True
            ' Only en, zh-CHS and zh-CHT show a message; for any other Language value the function
            ' still returns False, without a message.
            Select Case Language
                Case "en"
                    MsgBox("Input data format is wrong", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHS"
                    MsgBox("输入的数据格式不对", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHT"
                    MsgBox("输入的数据格式不对", MsgBoxStyle.Exclamation, Type)
            End Select
            Return False
        End Try
    End Function
End Class
