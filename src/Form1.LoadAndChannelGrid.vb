' Runs the main form's start-up, its closing animation and the editing rules of two grids:
' DataGridView1 holds CHANNELNUMBER channel rows, and DataGridView2 holds 16 numbered rows with
' Column别名 and ColumnDTMF码. Form1_Load sizes both grids, applies the model and default option
' values, picks a serial port and applies the language from the settings file. When a channel cell
' finishes editing, CellEndEdit passes frequency columns through Input_Freq_culi. That method
' snaps the value onto the frequency grid and reports success through the shared F_Freq flag;
' CellEndEdit then fills defaults or looks up the 信道 or 信令 column. KeyPress filters, attached each
' time an editing control is shown, limit what can be typed in each column.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so handlers can bind to the port's events; Form1_Load sets its PortName.
    ''' </summary>
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort

    ''' <summary>
    ''' Plays the animation by shrinking the form's visible Region in three stages, then lets the
    ''' close go ahead.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '绘制窗体消失时的动画效果，模仿XP关机的效果

        '纵向缩小
        Dim al As Double
        ' Captured once; every frame rectangle below is computed from this original size, not from
        ' the clipped form.
        Dim Mysize As New Size

        Mysize = Me.Size
        al = 1
        ' al is the fraction of full height kept. Steps of 0.25 give five frames: 1, 0.75, 0.5,
        ' 0.25 and 0. Each strip is centred vertically; for example, at 0.5 a 400-pixel-high form
        ' shows rows 100 to 300.
        Do
            ' The loop runs on the UI thread inside the closing event, so DoEvents lets pending
            ' messages run between frames.
            Application.DoEvents()
            Me.Region = New Region( _
            New Rectangle( _
                New Point(0, Mysize.Height * (1 - al) / 2), _
                New Size(Mysize.Width, Mysize.Height * al) _
                ) _
            )
            ' Forces an immediate repaint so each frame appears before the next region is set.
            Me.Refresh()
            al = al - 0.25
        Loop While al >= 0

        '横向速度缩小直至一条横线
        al = 1
        ' In the second stage, width falls from full to about 2 percent in 0.035 steps (29
        ' frames). The strip's height grows from 0 to about 0.5 percent of the form height, and
        ' the strip stays centred.
        Do
            Application.DoEvents()
            Me.Region = New Region( _
                New Rectangle( _
                    New Point(Mysize.Width * (1 - al) / 2, Mysize.Height / 2 - Mysize.Height * (1 - al) * 0.01 / 2 / 2), _
                    New Size(Mysize.Width * al, Mysize.Height * (1 - al) * 0.01 / 2) _
                    ) _
                )
            Me.Refresh()
            al = al - 0.035
        Loop While al >= 0

        '横线变小至结束
        Me.Region = New Region( _
                New Rectangle( _
                    New Point(Mysize.Width / 2 - Mysize.Width * 0.02 / 2, Mysize.Height / 2 - Mysize.Height * 0.02 / 2), _
                    New Size(Mysize.Width * 0.02, Mysize.Height * 0.02) _
                    ) _
                )
        ' The last frame keeps a centred block 2 percent of the width and height; for example, a
        ' 500x400 form keeps a 10x8 block at (245,196).
        Me.Refresh()
        ' Leaves the close uncancelled, so the form closes once the animation finishes.
        e.Cancel = False


    End Sub

    ''' <summary>
    ''' Order matters here: the row counts must be set before Type_Option_Reset writes rows 0 to 15
    ''' of DataGridView2.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataGridView1.RowCount = CHANNELNUMBER                  '设置datagridview组件的行数
        ' 16 matches the 0 to 15 loop in Type_Option_Reset and the 0 to 15 rows it clears.
        DataGridView2.RowCount = 16

        读频提示框.ProgressBar读频.Maximum = 4 * 16 * 16
        写频提示框.ProgressBar写频.Maximum = 4 * 16 * 16
        ComboBox机型.SelectedIndex = 1

        ' Setting SelectedIndex raises SelectedIndexChanged only when the index actually changes,
        ' so the explicit call makes the model setup run even if index 1 was already selected.
        ComboBox机型_SelectedIndexChanged(sender, e)            '初始化

        Type_Option_Reset()                                        '初始化组件后，直接初始化成默认值
        '**************COM选择下拉框'

        GetSerialPortNames()            ''获取端口

        ' Starts from the first listed port; COM_Count and COM_SelectIndex take their starting
        ' values from this selection.
        COMToolStripMenuItem.ComboBox.SelectedIndex = 0
        COM_Count = 0
        COM_SelectIndex = COMToolStripMenuItem.ComboBox.SelectedIndex
        ' If the PortName setter rejects the chosen name, COM1 is used instead; the status label
        ' below still shows the combo box text.
        Try
            SerialPort1.PortName = COMToolStripMenuItem.ComboBox.Text
        Catch ex As Exception                                                       '如果打开某个端口出现错误，将端口设置为COM1
            SerialPort1.PortName = "COM1"


        End Try
        Me.ToolStripStatusLabel端口.Text = COMToolStripMenuItem.ComboBox.Text

        Try
            ' Any exception while reading the Language entry leads to WriteLine_Text("Language")
            ' instead; after either path, Language is checked below.
            ReadLine_Text("Language")
        Catch ex As Exception                           '如果从INI文件中找不到语言设置，则写入配置文件
            WriteLine_Text("Language")
        End Try

        '*********************根据语言设置映射语言菜单
        Select Case Language                                           '根据配置文件中的语言设置来设置语言，如果不是中文、英文、繁体中文则自动设置为中文

            Case "zh-CHS"
                Me.ToolStripLabel1_Click(sender, e)

            Case "en"
                Me.ToolStripLabel2_Click(sender, e)

            Case "zh-CHT"
                Me.ToolStripLabel繁_Click(sender, e)

            Case Else
                Language = "zh-CHS"
                Me.ToolStripLabel1_Click(sender, e)
        End Select

        ' The captions follow Language as left by the first Select and the menu handler it called.
        Select Case Language

            Case "zh-CHS"
                '将datagridview1的行名改为中文的"信道"
                Me.DataGridView1.TopLeftHeaderCell.Value = "信道"
                Me.DataGridView2.TopLeftHeaderCell.Value = "序号"

            Case "en"
                '将datagridview1的行名改为En的"ch"
                Me.DataGridView1.TopLeftHeaderCell.Value = "CH"
                Me.DataGridView2.TopLeftHeaderCell.Value = "NO"
            Case "zh-CHT"
                '将datagridview1的行名改为中文的"信道"
                Me.DataGridView1.TopLeftHeaderCell.Value = "信道"
                Me.DataGridView2.TopLeftHeaderCell.Value = "序號"
        End Select



    End Sub

    ''' <summary>
    ''' Validates the frequency typed in the given column of the current row and snaps it to the
    ''' nearest multiple of 625 or 100 in units of 0.00001. It writes the result back as "000.00000"
    ''' text, or blanks the cell on failure. F_Freq carries the outcome to CellEndEdit.
    ''' </summary>
    Sub Input_Freq_culi(ByVal Rx_or_Tx_freq As String)
        Dim strTemp As String
        Dim iTemp As Double
        Dim iCurrentRowIndex As Integer
        Dim RF_F As Integer
        Dim F_XX As Integer
        Dim F_XXXX As Integer
        Dim F_XXXX_SAVE, FX_XXXX_SAVE As Integer
        Dim ex As System.Exception
        Dim i As Integer
        ' The row comes from the current cell, so callers must run while the edited cell is still
        ' current.
        iCurrentRowIndex = Me.DataGridView1.CurrentCell.RowIndex

        Try


            strTemp = Me.DataGridView1.Item(Rx_or_Tx_freq, iCurrentRowIndex).Value
            ' CDbl throws on text that is not a number; the Catch below then rejects the entry.
            iTemp = CDbl(strTemp)                                                  '先尝试改变输入的值
            strTemp = String.Format("{0:000.00000}", iTemp)

            ' The formatted string is coerced to Double before multiplying, so five decimals
            ' become an integer; for example, "145.5" gives 14550000.
            RF_F = CInt(strTemp * 100000)                                                        '将带小数的浮点数转换为整数（计算方便）
        Catch ex

            Select Case Language

                Case "en"
                    MsgBox("Input data format is wrong", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHS"
                    MsgBox("输入的数据格式不对", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHT"
                    MsgBox("输入的数据格式不对", MsgBoxStyle.Exclamation, Type)

            End Select
            ' False tells CellEndEdit the entry failed; the blank cell then also counts as empty
            ' there.
            F_Freq = False
            Me.DataGridView1.Item(Rx_or_Tx_freq, iCurrentRowIndex).Value = ""
            Return

        End Try
        ' Set on parse success; the range check below can still turn it back to False.
        F_Freq = True
        F_XX = RF_F Mod 100                                                                 '计算输入的值除以100的余数
        F_XXXX = RF_F Mod 625

        ' Both bounds are inclusive and are compared with the scaled integer, so MinFreq and
        ' MaxFreq are in the same scaled units.
        If (MaxFreq >= RF_F And RF_F >= MinFreq) Then
            ' "/" is floating division, and assigning the result to an Integer rounds to the
            ' nearest whole number (ties to even), so i counts the nearest multiple of 625.
            i = RF_F / 625
            If (F_XXXX > 1250) Then                                                         '如果输入的倍数大于2则认为它是上一个倍数加上1，否则就是上一个倍数
                i = i + 1
            End If
            F_XXXX_SAVE = i * 625                                                           '保存新的（xxxx.xxxx）倍数

            ' The same rounding gives the nearest multiple of 100.
            i = RF_F / 100
            If (F_XX > 200) Then                                                           '如果输入的倍数大于2则认为它是上一个倍数加上1，否则就是上一个倍数
                i = i + 1
            End If
            FX_XXXX_SAVE = i * 100                                                          '保存新的（xx.xxxxx）倍数
            ' The closer multiple wins, and a tie keeps the 625 multiple. For 145.5062, RF_F is
            ' 14550620; the candidates are 14550625 (distance 5) and 14550600 (distance 20), so
            ' 14550625 is kept.
            If (Math.Abs(F_XXXX_SAVE - RF_F) > Math.Abs(FX_XXXX_SAVE - RF_F)) Then           '比较两个保存的倍数哪个跟输入的值更接近数据，则将RF_F设置为哪个
                RF_F = FX_XXXX_SAVE
            Else
                RF_F = F_XXXX_SAVE
            End If

            ' Integer divided by integer with "/" yields a Double; 14550625 is shown as
            ' "145.50625".
            Me.DataGridView1.Item(Rx_or_Tx_freq, iCurrentRowIndex).Value = String.Format("{0:000.00000}", RF_F / 100000)
        Else

            Select Case Language

                Case "en"
                    MsgBox("In the receiving frequency and transmitting frequency enter multiple 5K and 6.25K, and between the maximum and minimum!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHS"
                    MsgBox("请在接收频率和发射频率框中输入5K和6.25K的倍数,并在最大值和最小值之间", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHT"
                    MsgBox("請在接收頻率和發射頻率框中輸入5K和6.25K的倍數,並在最大值和最小值之間", MsgBoxStyle.Exclamation, Type)

            End Select
            F_Freq = False
            Me.DataGridView1.Item(Rx_or_Tx_freq, iCurrentRowIndex).Value = ""


        End If
    End Sub

    ''' <summary>
    ''' Restores every option control and the DataGridView2 contents to their defaults. All steps
    ''' share one Try with an empty Catch, so an exception at any assignment silently skips the
    ''' remaining ones.
    ''' </summary>
    Sub Type_Option_Reset()
        Dim i As Integer
        Dim ex As System.Exception
        Try

            Me.ComboBox超时禁发.SelectedIndex = 2
            Me.ComboBox扫描恢复.SelectedIndex = 0
            Me.ComboBox优先信道.SelectedIndex = 0
            Me.CheckBox按键音.Checked = True
            Me.CheckBox省电.Checked = True
            Me.ComboBox静噪等级.SelectedIndex = 5                                  '初始化菜单
            Me.CheckBox声控开关.Checked = False
            Me.ComboBox声控增益.SelectedIndex = 0
            Me.ComboBox声控延时时间.SelectedIndex = 1
            Me.ComboBox尾音消除.SelectedIndex = 2
            Me.ComboBox语音报号.SelectedIndex = 1
            Me.ComboBox紧急呼叫开关.SelectedIndex = 0
            Me.ComboBox自动联系身份.SelectedIndex = 0
            Me.CheckBox拒绝紧急报警.Checked = False
            Me.ComboBox侧键1短按.SelectedIndex = 1
            Me.ComboBox侧键1长按.SelectedIndex = 0
            Me.ComboBox侧键2短按.SelectedIndex = 3
            Me.ComboBox侧键2长按.SelectedIndex = 0
            Me.CheckBox开机提示音.Checked = True
            Me.CheckBox1750.Checked = False
            Me.ComboBox1750信令.SelectedIndex = 0
            Me.CheckBox耳语.Checked = False
            Me.ComboBox主机发码间隔.SelectedIndex = 0
            Me.ComboBox从机超时时间.SelectedIndex = 0
            Me.ComboBox从机报警间隔.SelectedIndex = 0
            Me.CheckBox侧音.Checked = True
            Me.ComboBox双音码延时时间.SelectedIndex = 0
            Me.ComboBox双音码静音时间.SelectedIndex = 0
            Me.ComboBox首位码延时时间.SelectedIndex = 0
            Me.ComboBox预载波时间.SelectedIndex = 0
            Me.ComboBox特殊码延时.SelectedIndex = 0
            Me.ComboBoxPTTID.SelectedIndex = 0
            Me.ComboBox组码.SelectedIndex = 0
            Me.ComboBox自动复位时间.SelectedIndex = 0
            Me.CheckBox发送ANI.Checked = False
            Me.ComboBoxDTMF工作状态.SelectedIndex = 0
            Me.ComboBox机型.SelectedIndex = 1                                      '对组件进行初始化
            ' Rows 0 to 15 exist only because Form1_Load set RowCount to 16 before calling this.
            For i = 0 To 15
                Me.DataGridView2.Item("Column别名", i).Value = ""
                Me.DataGridView2.Item("ColumnDTMF码", i).Value = ""
            Next
            Me.TextBox激活.Text = ""
            Me.TextBox遥毙.Text = ""
            Me.TextBox遥晕.Text = ""
            Me.TextBoxPTTID码.Text = ""
        Catch ex
        End Try

    End Sub


    ''' <summary>
    ''' Gives the current row its defaults after a valid receive frequency is entered with no
    ''' transmit frequency. The transmit frequency copies the receive one. Items(1) and Items(2)
    ''' require those combo columns to hold at least two and three items.
    ''' </summary>
    Sub Channel_Reset()
        Dim iCurrentRowIndex As Integer

        iCurrentRowIndex = Me.DataGridView1.CurrentCell.RowIndex
        Me.DataGridView1.Item("Column发射频率", iCurrentRowIndex).Value = Me.DataGridView1.Item("Column接收频率", iCurrentRowIndex).Value
        Me.DataGridView1.Item("Column亚音频解码", iCurrentRowIndex).Value = Me.Column亚音频解码.Items(0)
        Me.DataGridView1.Item("Column亚音频编码", iCurrentRowIndex).Value = Me.Column亚音频编码.Items(0)
        Me.DataGridView1.Item("Column静噪模式", iCurrentRowIndex).Value = Me.Column静噪模式.Items(0)
        Me.DataGridView1.Item("Column繁忙禁发", iCurrentRowIndex).Value = Me.Column繁忙禁发.Items(0)
        Me.DataGridView1.Item("ColumnDTMF", iCurrentRowIndex).Value = Me.ColumnDTMF.Items(0)
        Me.DataGridView1.Item("Column宽窄带", iCurrentRowIndex).Value = Me.Column宽窄带.Items(1)                  '初始化datagridview的信道
        Me.DataGridView1.Item("Column发射功率", iCurrentRowIndex).Value = Me.Column发射功率.Items(2)                '初始化datagridview的信道
        Me.DataGridView1.Item("Column扫描添加", iCurrentRowIndex).Value = Me.Column扫描添加.Items(1)               '初始化datagridview的信道

    End Sub

    ''' <summary>
    ''' Blanks the row of the current cell by passing its index to Channel_Nop.
    ''' </summary>
    Sub Channel_CLR()
        Dim iCurrentRowIndex As Integer

        iCurrentRowIndex = Me.DataGridView1.CurrentCell.RowIndex

        Channel_Nop(iCurrentRowIndex)

    End Sub

    ''' <summary>
    ''' Blanks ten columns of the given row. Column信道 and Column信令 keep their values.
    ''' </summary>
    Sub Channel_Nop(ByVal Ch_No As Integer)

        Me.DataGridView1.Item("Column接收频率", Ch_No).Value = ""                '无效化，数据清零
        Me.DataGridView1.Item("Column发射频率", Ch_No).Value = ""
        Me.DataGridView1.Item("Column亚音频解码", Ch_No).Value = ""
        Me.DataGridView1.Item("Column亚音频编码", Ch_No).Value = ""
        Me.DataGridView1.Item("Column静噪模式", Ch_No).Value = ""
        Me.DataGridView1.Item("Column繁忙禁发", Ch_No).Value = ""
        Me.DataGridView1.Item("ColumnDTMF", Ch_No).Value = ""
        Me.DataGridView1.Item("Column宽窄带", Ch_No).Value = ""
        Me.DataGridView1.Item("Column发射功率", Ch_No).Value = ""
        Me.DataGridView1.Item("Column扫描添加", Ch_No).Value = ""
    End Sub

    ''' <summary>
    ''' Dispatches on the column of the current cell, not on e; column 0 is the receive frequency, 1
    ''' the transmit frequency and 2 亚音频解码.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim iCurrentRowIndex, iCurrentColumnlIndex As Integer
        Dim strTemp As String
        Dim i As Integer

        iCurrentRowIndex = Me.DataGridView1.CurrentCell.RowIndex
        iCurrentColumnlIndex = Me.DataGridView1.CurrentCell.ColumnIndex
        strTemp = Me.DataGridView1.Item("Column接收频率", iCurrentRowIndex).Value

        ' In VB, Nothing compares equal to "", so a never-filled receive cell also clears the row,
        ' whichever column was edited.
        If ("" = strTemp) Then             '输入的为空字符时，清零当前行
            Channel_CLR()

        Else

            Select Case iCurrentColumnlIndex

                Case 0

                    Input_Freq_culi("Column接收频率")

                    ' This is read after Input_Freq_culi, so it reflects any snapping or blanking
                    ' already done.
                    strTemp = Me.DataGridView1.Item("Column发射频率", iCurrentRowIndex).Value

                    ' Empty transmit: a valid receive value fills defaults, an invalid one clears
                    ' the row. Filled transmit: only an invalid receive value clears the row.
                    If ("" = strTemp) Then
                        If (F_Freq = True) Then
                            Channel_Reset()
                        Else
                            Channel_CLR()
                        End If
                    Else

                        If (F_Freq = True) Then
                        Else
                            Channel_CLR()
                        End If
                    End If

                    If (F_Freq = True) Then
                        ' Thirteen ChannelFreqTbl entries are checked. Entry i maps to Column信道
                        ' item i+1, leaving item 0 for no match, and Return ends the handler at
                        ' the first match.
                        For i = 0 To 12                                                                     '判断接收频率是否在预定的频率当中，如果有则更新信道号为相应的信道
                            If Me.DataGridView1.Item("Column接收频率", iCurrentRowIndex).Value = ChannelFreqTbl(i) Then
                                Me.DataGridView1.Item("Column信道", iCurrentRowIndex).Value = Me.Column信道.Items(i + 1)
                                Return

                            End If
                        Next
                        Me.DataGridView1.Item("Column信道", iCurrentRowIndex).Value = Me.Column信道.Items(0)               '将信道设置为""
                    Else
                        Me.DataGridView1.Item("Column信道", iCurrentRowIndex).Value = Me.Column信道.Items(0)               '将信道设置为""
                    End If


                Case 1

                    ' Only validation here; on failure Input_Freq_culi blanks the transmit cell,
                    ' and the rest of the row is left unchanged.
                    Input_Freq_culi("Column发射频率")

                Case 2

                    ' While the encode column is still at item 0, it takes the decode value, so
                    ' setting decode alone fills both.
                    If (Me.Column亚音频编码.Items(0) = Me.DataGridView1.Item("Column亚音频编码", iCurrentRowIndex).Value) Then  '输入亚音频编码时，亚音频编码与解码是一样的
                        Me.DataGridView1.Item("Column亚音频编码", iCurrentRowIndex).Value = Me.DataGridView1.Item("Column亚音频解码", iCurrentRowIndex).Value
                    End If


                    If (Me.Column亚音频解码.Items(0) <> Me.DataGridView1.Item("Column亚音频解码", iCurrentRowIndex).Value) Then
                        '输入的亚音频解码不为空时，查询亚音频所在列表，对应的列表设置信令

                        For i = 0 To 37
                            ' The 38 CTCSSTBL values are formatted with "###.0" to match the cell
                            ' text; for example, 67 becomes "67.0". Entry i maps to Column信令 item
                            ' i+1.
                            If Me.DataGridView1.Item("Column亚音频解码", iCurrentRowIndex).Value = String.Format("{0:###.0}", CTCSSTBL(i)) Then
                                Me.DataGridView1.Item("Column信令", iCurrentRowIndex).Value = Me.Column信令.Items(i + 1)
                                Return
                            End If
                        Next
                    End If

                Case Else

            End Select
        End If


    End Sub

    ''' <summary>
    ''' A click on a row with no receive frequency moves editing to column 0; BeginEdit(True)
    ''' selects the cell's whole text.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim iCurrentRowIndex As Integer

        iCurrentRowIndex = Me.DataGridView1.CurrentCell.RowIndex
        If ("" = Me.DataGridView1.Item("Column接收频率", iCurrentRowIndex).Value.ToString) Then
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(iCurrentRowIndex).Cells(0)  '如果频率为空，则跳到接收框，编辑状态，
            Me.DataGridView1.BeginEdit(True)
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing

        Dim tbox11 As DataGridViewTextBoxEditingControl
        Dim tbox As ComboBox
        Dim tbox12 As DataGridViewComboBoxEditingControl

        ' The grid reuses editing controls. RemoveHandler first keeps Cells_KeyPress from being
        ' attached twice, and the handler stays on the control when it is reused for other
        ' columns, so Cells_KeyPress rechecks the column itself.
        If DataGridView1.CurrentCell.ColumnIndex < 2 Then
            tbox11 = e.Control
            RemoveHandler tbox11.KeyPress, AddressOf Cells_KeyPress
            AddHandler tbox11.KeyPress, AddressOf Cells_KeyPress
        ElseIf DataGridView1.CurrentCellAddress.X = 2 Or DataGridView1.CurrentCellAddress.X = 3 Then
            tbox = e.Control
            ' DropDown lets values outside the list be typed, limited to five characters such as
            ' "123.5" or "D023N".
            tbox.DropDownStyle = ComboBoxStyle.DropDown
            tbox.MaxLength = 5

            tbox12 = e.Control
            RemoveHandler tbox12.KeyPress, AddressOf Cells_KeyPress
            AddHandler tbox12.KeyPress, AddressOf Cells_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Filters keys per column; setting e.Handled to True discards the key before it reaches the
    ''' editor.
    ''' </summary>
    Private Sub Cells_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tbox As System.Windows.Forms.TextBox

        ' Column 8 accepts digits, letters, backspace, ".", "+", "-", "/", "?" and "*". Lowercase
        ' letters are then discarded, so only uppercase letters get through.
        If (DataGridView1.CurrentCell.ColumnIndex = 8) Then
            If (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or CStr(e.KeyChar) = "." Or _
            Char.IsLetter(e.KeyChar) _
            Or CStr(e.KeyChar) = "+" Or CStr(e.KeyChar) = "-" Or CStr(e.KeyChar) = "/" Or CStr(e.KeyChar) = "?" Or CStr(e.KeyChar) = "*") Then
                If (Char.IsLower(e.KeyChar)) Then

                    e.Handled = True
                Else
                    e.Handled = False
                End If

            Else
                e.Handled = True
            End If
        Else
            ' Chr(8) is backspace and Chr(&H2E) is ".".
            If (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(&H2E)) Then

                ' The cast of sender to TextBox runs only for columns 0 and 1, whose editing
                ' control is the text box set up in EditingControlShowing.
                If (DataGridView1.CurrentCell.ColumnIndex < 2) Then
                    '输入的是数字或者小数点
                    tbox = sender                           '将sender 转换成TextBox，为了下面求输入过的字符中是否有小数点，如果有则不能再输入小数点
                    If (e.KeyChar = Chr(8)) Then                           '如果是删除则按照正常的KeyPress事件处理

                        e.Handled = False
                    Else
                        ' Length counts the whole text, wherever the caret is. With three
                        ' characters present, the next key becomes "."; typing 1, 4, 5, 6 gives
                        ' "145.", and the 6 is lost.
                        If (3 = tbox.Text.Length) Then '第四个字符必须是小数点，当已输入三个字符时将输入的字符改为小数点
                            e.KeyChar = Chr(&H2E)
                        End If
                        If (e.KeyChar = Chr(&H2E)) Then              '输入的是小数点
                            If (InStr(tbox.Text, ".") = 0) Then          '判断输入过的字符中是否有小数点，如果有则不能再输入小数点
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        Else
                            e.Handled = False                               '如果是数字，则直接处理
                        End If
                    End If

                End If
            End If
            ' For columns 2 and 3 the check is case-sensitive: "D", "N" and "I" are allowed, and
            ' their lowercase forms are discarded.
            If ((DataGridView1.CurrentCell.ColumnIndex = 2) Or (DataGridView1.CurrentCell.ColumnIndex = 3)) Then
                '输入的是数字或者字母DND I
                If ((CStr(e.KeyChar) = "D") Or Char.IsDigit(e.KeyChar) Or (e.KeyChar = Chr(8)) Or CStr(e.KeyChar) = "N" Or CStr(e.KeyChar) = "I" Or (e.KeyChar = Chr(&H2E))) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same remove-then-add pattern as DataGridView1, so the filter is attached once to the reused
    ''' text box.
    ''' </summary>
    Private Sub DataGridView2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView2.EditingControlShowing
        Dim tbox11 As DataGridViewTextBoxEditingControl

        If DataGridView2.CurrentCell.ColumnIndex = 1 Then
            tbox11 = e.Control
            RemoveHandler tbox11.KeyPress, AddressOf Cells11_KeyPress
            AddHandler tbox11.KeyPress, AddressOf Cells11_KeyPress

        End If
    End Sub

    ''' <summary>
    ''' Lets column 1 take only DTMF characters: digits, "*", "#", A to D in either case, and
    ''' backspace. The column is rechecked because the reused text box also serves other text
    ''' columns.
    ''' </summary>
    Private Sub Cells11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) '输入大小写A-D

        If DataGridView2.CurrentCell.ColumnIndex = 1 Then
            If (Char.IsDigit(e.KeyChar) Or CStr(e.KeyChar) = "#" _
                Or CStr(e.KeyChar) = "*" Or CStr(e.KeyChar) = "A" Or CStr(e.KeyChar) = "B" Or CStr(e.KeyChar) = "C" Or CStr(e.KeyChar) = "D" Or e.KeyChar = Chr(8) _
                Or CStr(e.KeyChar) = "a" Or CStr(e.KeyChar) = "b" Or CStr(e.KeyChar) = "c" Or CStr(e.KeyChar) = "d") Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

End Class
