<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub FirstStartShowsEnglishWithTheDefaults()
        ' Start deletes Language.inc and 信道表, so this is a first start that shows the defaults and
        ' 16 empty channel rows.
        Dim f = Start()
        Assert.Equal(16, f.DataGridView1.RowCount)
        Assert.Equal("CH", f.DataGridView1.TopLeftHeaderCell.Value)
        Assert.Equal("Channels", f.TabPage1.Text)
        ' Load writes Language.inc as two lines: the key, then "en".
        Assert.Equal({"Language =", "en"}, File.ReadAllLines(Path.Combine(Application.StartupPath, "Language.inc")))
        ' Type_Option_Reset stops at the first index a list lacks, so its last settings show all lists fit.
        Assert.Equal("60", f.ComboBox超时禁发.Text)
        Assert.Equal("Alarm", f.ComboBox侧键2短按.Text)
        Assert.Equal(0, f.ComboBoxDTMF工作状态.SelectedIndex)
        Assert.Equal("400-470MHz", f.ComboBox机型.Text)
        Assert.Equal("400-470MHz", f.ToolStripStatusLabel频率范围.Text)
        ' The about box is closed through its AcceptButton; only its product label is checked.
        Answering(Sub() f.关于TCToolStripMenuItem.PerformClick(), OnDialog:=Sub(d) d.AcceptButton.PerformClick())
        Assert.Equal("IXRIRA-19", Forms.AboutBox关于.LabelProductName.Text)
    End Sub

    <Fact>
    Public Sub LanguageLabelsRelabelTheWindowAndARestartKeepsTheLastOne()
        Dim f = Start()
        TypeCell(f.DataGridView1, "Column接收频率", 0, "446.00625")
        ' ToolStripLabel1 relabels the window, its list items and cell values, and other forms
        ' such as the read prompt, while typed frequencies are kept.
        f.ToolStripLabel1.PerformClick()
        Assert.Equal("关", f.Column亚音频解码.Items(0))
        Assert.Equal("关", f.DataGridView1("Column亚音频解码", 0).Value)
        Assert.Equal("446.00625", f.DataGridView1("Column接收频率", 0).Value)
        Assert.Equal("信道", f.TabPage1.Text)
        Assert.Equal("读频", Forms.读频提示框.Text)
        f.ToolStripLabel繁.PerformClick()
        Assert.Equal("關", f.DataGridView1("Column亚音频编码", 0).Value)
        Assert.Equal("446.00625", f.DataGridView1("Column接收频率", 0).Value)
        Assert.Equal("功能設置", f.TabPage2.Text)
        Assert.Equal("寫頻", Forms.写频提示框.Text)

        ' Restart:=True keeps Language.inc, so the new window opens in the traditional labels
        ' chosen last.
        f = Start(Restart:=True)
        Assert.Equal("關", f.Column亚音频解码.Items(0))
        Assert.Equal("關於", Forms.AboutBox关于.Text)
        ' Switching back to English rewrites Language.inc to "en".
        f.ToolStripLabel2.PerformClick()
        Assert.Equal("OFF", f.Column亚音频编码.Items(0))
        Assert.Equal("Options", f.TabPage2.Text)
        Assert.Equal({"Language =", "en"}, File.ReadAllLines(Path.Combine(Application.StartupPath, "Language.inc")))
    End Sub
End Class
