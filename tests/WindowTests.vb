''' <summary>
''' The main window's jobs, through the handlers that the window joins to its controls.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub ChannelEntrySnapsInBandFrequenciesAndFillsTheRow()
        Dim f = Start()
        Dim g = f.DataGridView1
        ' No message box shows for an in-band value; 446.0063 is snapped to 446.00625, copied to
        ' transmit, and the row gets its number and default settings.
        Assert.Empty(Answering(Sub() TypeCell(g, "Column接收频率", 0, "446.0063")))
        Assert.Equal("446.00625", g("Column接收频率", 0).Value)
        Assert.Equal("446.00625", g("Column发射频率", 0).Value)
        Assert.Equal("01", g("Column信道", 0).Value)
        Assert.Equal({"OFF", "OFF", "Carrier", "OFF", "OFF", "Wide", "Middle", "Add"},
                     {"Column亚音频解码", "Column亚音频编码", "Column静噪模式", "Column繁忙禁发", "ColumnDTMF", "Column宽窄带", "Column发射功率", "Column扫描添加"}.Select(Function(c) g(c, 0).Value))
        ' 446.01234 comes out as 446.01250, the 6.25 kHz step 0.00016 MHz away; the nearest 5 kHz
        ' steps, 446.010 and 446.015, lie further off.
        TypeCell(g, "Column接收频率", 1, "446.01234")
        Assert.Equal("446.01250", g("Column接收频率", 1).Value)
        Assert.Equal(" ", g("Column信道", 1).Value)
        ' Emptying the receive frequency clears the row.
        TypeCell(g, "Column接收频率", 1, "")
        Assert.Equal({"", "", ""}, {"Column接收频率", "Column发射频率", "Column发射功率"}.Select(Function(c) g(c, 1).Value))
    End Sub

    <Fact>
    Public Sub ChannelEntryRefusesFrequenciesOutsideTheBandAndText()
        Dim f = Start()
        Dim g = f.DataGridView1
        ' 150 MHz lies outside the 400-470 MHz band the window starts with, so it is refused with
        ' a message and the row stays unfilled, its power cell still empty.
        Assert.Equal({"In the receiving frequency and transmitting frequency enter multiple 5K and 6.25K, and between the maximum and minimum!!!"},
                     Answering(Sub() TypeCell(g, "Column接收频率", 2, "150")))
        Assert.Equal("", g("Column接收频率", 2).Value)
        Assert.Equal("", g("Column发射功率", 2).Value)
        ' Text that is not a number gets the format message instead of the band message.
        Assert.Equal({"Input data format is wrong"}, Answering(Sub() TypeCell(g, "Column接收频率", 2, "4x6")))
        Assert.Equal("", g("Column接收频率", 2).Value)
    End Sub

    <Fact>
    Public Sub TypedTonesAreNormalisedAndAddedToBothLists()
        Dim f = Start()
        Dim g = f.DataGridView1
        TypeCell(g, "Column接收频率", 3, "446.1")
        ' The typed tone 88 is stored as 88.0 and added to both tone lists, so either column can
        ' then select it.
        TypeCell(g, "Column亚音频解码", 3, "88")
        Assert.True(f.Column亚音频解码.Items.Contains("88.0"))
        Assert.True(f.Column亚音频编码.Items.Contains("88.0"))
        ' The encode tone, still off, follows the decode tone.
        Assert.Equal(g("Column亚音频解码", 3).Value, g("Column亚音频编码", 3).Value)
        TypeCell(g, "Column接收频率", 4, "446.1")
        ' A digital code typed in the encode column is added to the decode list as well.
        TypeCell(g, "Column亚音频编码", 4, "D020N")
        Assert.True(f.Column亚音频解码.Items.Contains("D020N"))
        Assert.True(f.Column亚音频编码.Items.Contains("D020N"))
    End Sub

    <Fact>
    Public Sub KeyFiltersOfCodeBoxesAndGridCells()
        Dim f = Start()
        ' Press returns the event arguments; Handled True means the handler refused the key.
        Assert.False(Press(f.TextBoxPTTID码, "*"c).Handled)
        Assert.True(Press(f.TextBoxPTTID码, "x"c).Handled)
        Assert.True(Press(f.TextBox遥晕, "e"c).Handled)
        f.DataGridView1.CurrentCell = f.DataGridView1("Column接收频率", 4)
        f.DataGridView1.BeginEdit(True)
        Dim Editor = f.DataGridView1.EditingControl
        ' The fourth character of a frequency is its decimal point, and only one is taken.
        Editor.Text = "446"
        Assert.Equal("."c, Press(Editor, "1"c).KeyChar)
        Editor.Text = "446.1"
        Assert.True(Press(Editor, "."c).Handled)
        ' CancelEdit ends each edit so that the next cell can begin its own.
        f.DataGridView1.CancelEdit()
        f.DataGridView1.CurrentCell = f.DataGridView1("Column亚音频解码", 4)
        f.DataGridView1.BeginEdit(True)
        ' Tone cells take D for digital codes but refuse other letters such as X.
        Assert.False(Press(f.DataGridView1.EditingControl, "D"c).Handled)
        Assert.True(Press(f.DataGridView1.EditingControl, "X"c).Handled)
        f.DataGridView1.CancelEdit()
        f.DataGridView2.CurrentCell = f.DataGridView2("ColumnDTMF码", 0)
        f.DataGridView2.BeginEdit(True)
        Assert.False(Press(f.DataGridView2.EditingControl, "#"c).Handled)
        Assert.True(Press(f.DataGridView2.EditingControl, "e"c).Handled)
        f.DataGridView2.CancelEdit()
    End Sub

    <Fact>
    Public Sub EmptyingADtmfAliasEmptiesItsCode()
        Dim f = Start()
        TypeCell(f.DataGridView2, "Column别名", 5, "HOME")
        TypeCell(f.DataGridView2, "ColumnDTMF码", 5, "123#")
        Assert.Equal("123#", f.DataGridView2("ColumnDTMF码", 5).Value)
        ' An alias emptied after a code was typed takes the code with it.
        TypeCell(f.DataGridView2, "Column别名", 5, "")
        Assert.Equal("", f.DataGridView2("ColumnDTMF码", 5).Value)
    End Sub

    <Fact>
    Public Sub ShortPress3Or5SetsTheLongPressToItsFirstItem()
        Dim f = Start()
        ' Short press 5 on key 1 resets the long press from 2 to 0, and while 5 stays set, a long
        ' press of 2 is put back to 0 at once.
        f.ComboBox侧键1长按.SelectedIndex = 2
        f.ComboBox侧键1短按.SelectedIndex = 5
        Assert.Equal(0, f.ComboBox侧键1长按.SelectedIndex)
        f.ComboBox侧键1长按.SelectedIndex = 2
        Assert.Equal(0, f.ComboBox侧键1长按.SelectedIndex)
        f.ComboBox侧键2短按.SelectedIndex = 1
        f.ComboBox侧键2长按.SelectedIndex = 2
        f.ComboBox侧键2短按.SelectedIndex = 3
        Assert.Equal(0, f.ComboBox侧键2长按.SelectedIndex)
        ' Short press 4 is neither 3 nor 5, so a long press of 3 stays.
        f.ComboBox侧键2短按.SelectedIndex = 4
        f.ComboBox侧键2长按.SelectedIndex = 3
        Assert.Equal(3, f.ComboBox侧键2长按.SelectedIndex)
    End Sub

    <Fact>
    Public Sub AnotherBandAsksAndOnYesClearsChannelsOutsideIt()
        Dim f = Start()
        TypeCell(f.DataGridView1, "Column接收频率", 0, "446.00625")
        ' The band change asks exactly once, and answering No keeps both the band and the channel
        ' typed under it.
        Assert.Single(Answering(Sub() f.ComboBox机型.SelectedIndex = 0, DialogResult.No))
        Assert.Equal("400-470MHz", f.ToolStripStatusLabel频率范围.Text)
        Assert.Equal("446.00625", f.DataGridView1("Column接收频率", 0).Value)
        f.ComboBox机型.SelectedIndex = 1
        ' With Yes, the band becomes 136-174 MHz, the message shown is answered, and the 446 MHz
        ' channel outside the new band is cleared.
        Assert.Equal({"Failed to respond, Clr Data!!!"}, Answering(Sub() f.ComboBox机型.SelectedIndex = 0, DialogResult.Yes))
        Assert.Equal("136-174MHz", f.ToolStripStatusLabel频率范围.Text)
        Assert.Equal("", f.DataGridView1("Column接收频率", 0).Value)
        ' 150 now lies in the band, so it is taken without a message and padded to five decimals.
        Assert.Empty(Answering(Sub() TypeCell(f.DataGridView1, "Column接收频率", 0, "150")))
        Assert.Equal("150.00000", f.DataGridView1("Column接收频率", 0).Value)
    End Sub

    <Fact>
    Public Sub NewEmptiesTheChannelsAndResetsTheOptions()
        Dim f = Start()
        TypeCell(f.DataGridView1, "Column接收频率", 7, "440")
        f.ComboBox超时禁发.SelectedIndex = 8
        f.CheckBox按键音.Checked = False
        f.TextBox遥晕.Text = "123"
        ' ToolStripButton1 empties all 16 rows and returns the options to their defaults: index 2
        ' for 超时禁发, key tone on, stun code empty.
        f.ToolStripButton1.PerformClick()
        Assert.All(Enumerable.Range(0, 16), Sub(r) Assert.Equal("", f.DataGridView1("Column接收频率", r).Value))
        Assert.Equal(2, f.ComboBox超时禁发.SelectedIndex)
        Assert.True(f.CheckBox按键音.Checked)
        Assert.Equal("", f.TextBox遥晕.Text)
    End Sub

    <Fact>
    Public Sub TheEngineeringPasswordOpensTheCalibrationGroup()
        Dim f = Start()
        f.TabControl嵌入信息.SelectedTab = f.TabPage4
        f.TextBox密码.Text = "123456"
        ' A wrong password shows its message, keeps the calibration group hidden and empties the
        ' box.
        Assert.Equal({"Password is incorrect , please re- enter!!!"}, Answering(Sub() f.Button1.PerformClick()))
        Assert.False(f.GroupBox7.Visible)
        Assert.Equal("", f.TextBox密码.Text)
        f.TextBox密码.Text = "771081"
        Assert.Equal({"Congratulations to you, I'm feeling lucky !!!!"}, Answering(Sub() f.Button1.PerformClick()))
        Assert.True(f.GroupBox7.Visible)
        ' The box is emptied after a right password too.
        Assert.Equal("", f.TextBox密码.Text)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowThroughItsAnimation()
        Dim f = Start()
        Dim Last As RectangleF
        ' The region's bounds are taken at FormClosed, while the handle still exists, to see how
        ' far the animation shrank the window before it closed.
        AddHandler f.FormClosed, Sub() Last = f.Region.GetBounds(f.CreateGraphics())
        f.退出XToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
        ' A width under a tenth of the window's shows that the shrinking ran before disposal.
        Assert.True(Last.Width < f.Width / 10)
    End Sub

    <Fact>
    Public Sub ASavedDacFileOpensBackIntoTheWindowAlsoAfterALanguageSwitch()
        ' The file keeps no stun, kill, activate or PTT-ID code.
        Dim f = Start()
        Fill(f)
        ' Calibrated adds the calibration boxes that Fill set, so the file must keep them too.
        Dim Saved = Snapshot(f, Coded:=False, Calibrated:=True)
        Dim FileName = Path.Combine(Path.GetTempPath(), "jalrador-test.dac")
        ' Deleting first makes each run start without a file left by an earlier one.
        File.Delete(FileName)
        ' Message boxes the save shows are answered Yes, and the save dialog gets the file name
        ' typed and its Save button pressed.
        Answering(Sub() f.保存SToolStripMenuItem.PerformClick(), DialogResult.Yes, Sub(d) ChooseFile(f.SaveFileDialog1, FileName))
        f.新建NToolStripMenuItem.PerformClick()
        ' The snapshots must differ, or the reopen below would prove nothing.
        Assert.NotEqual(Saved, Snapshot(f, Coded:=False, Calibrated:=True))
        Answering(Sub() f.打开OToolStripMenuItem.PerformClick(), OnDialog:=Sub(d) ChooseFile(f.OpenFileDialog1, FileName))
        Assert.Equal(Saved, Snapshot(f, Coded:=False, Calibrated:=True))
        ' Reopening after switching to simplified Chinese must give the same snapshot, since list
        ' cells are compared by item index rather than text; the untouched row 0 then shows the
        ' Chinese off.
        f.ToolStripLabel1.PerformClick()
        f.新建NToolStripMenuItem.PerformClick()
        Answering(Sub() f.打开OToolStripMenuItem.PerformClick(), OnDialog:=Sub(d) ChooseFile(f.OpenFileDialog1, FileName))
        Assert.Equal(Saved, Snapshot(f, Coded:=False, Calibrated:=True))
        Assert.Equal("关", f.DataGridView1("Column亚音频编码", 0).Value)
    End Sub
End Class
