<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields are what Handles clauses bind to. Renaming or retyping one here breaks
    ''' every handler that names it. The designer rewrites this block when the form is edited, so
    ''' hand changes belong in the form's own code file.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' 文件FToolStripMenuItem's drop-down is filled in InitializeComponent in a fixed order: 新建N,
    ''' 打开O, 保存S, ToolStripSeparator1, then 退出X.
    ''' </summary>
    Friend WithEvents 文件FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents 新建NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打开OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' 读频R, 写频W and 通信端口C make up the drop-down of 编辑PToolStripMenuItem, in that order.
    ''' </summary>
    Friend WithEvents 读频RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 写频WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于TCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The only drop-down entry of this item is COMToolStripMenuItem. Its DropDown style lets the
    ''' user type a port name as well as pick a listed one.
    ''' </summary>
    Friend WithEvents 通信端口CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the MenuItem suffix, this field is a ToolStripComboBox. Code must use combo members
    ''' such as Items, SelectedItem and Text, not menu item members such as Checked or
    ''' DropDownItems.
    ''' </summary>
    Friend WithEvents COMToolStripMenuItem As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' ToolStrip1 holds, in order: ToolStripButton1 to 3, ToolStripSeparator2, ToolStripButton4 and
    ''' 5, ToolStripSeparator3, then ToolStripLabel1, ToolStripLabel2 and ToolStripLabel繁. None of
    ''' these get a Text or Image in InitializeComponent.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This is the first of the five labels on StatusStrip1. Of the five, InitializeComponent sets
    ''' text only on ToolStripStatusLabel频率范围.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel端口 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Dialog results must be checked for OK before FileName is used. After Cancel, FileName still
    ''' holds the last path or its initial value.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' InitializeComponent gives neither dialog a filter, initial directory or default file name.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' This is the Windows Forms timer, so Tick runs on the UI thread. Its handler may touch
    ''' controls directly, but any slow work inside it, such as waiting on the serial port, freezes
    ''' the window until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' TabPage2 holds three groups: GroupBox1 with the combo settings on the left, GroupBox2 with
    ''' the check boxes on the right, and GroupBox侧键 below them.
    ''' </summary>
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox省电 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox按键音 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each combo placed in GroupBox1 gets its items from AddResourceItems right after Place. Place
    ''' must run first, because the resource keys are built from the Name that Place sets.
    ''' </summary>
    Friend WithEvents ComboBox超时禁发 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox声控增益 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox静噪等级 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabPage1 holds only DataGridView1, docked to fill the page.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' DataGridView1 has twelve columns: the first two are text columns and the other ten are combo
    ''' columns. AllowUserToAddRows is False, so every row must be created by code.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The tab control is docked to fill and added to the form first. Controls added later dock
    ''' ahead of it, so the strips take their edges and the tabs get the space that is left.
    ''' </summary>
    Friend WithEvents TabControl嵌入信息 As System.Windows.Forms.TabControl
    Friend WithEvents ComboBox紧急呼叫开关 As System.Windows.Forms.ComboBox
    Friend WithEvents Label紧急呼叫开关 As System.Windows.Forms.Label
    Friend WithEvents ComboBox尾音消除 As System.Windows.Forms.ComboBox
    Friend WithEvents Label尾音消除 As System.Windows.Forms.Label
    Friend WithEvents CheckBox拒绝紧急报警 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox声控开关 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox声控延时时间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDTMF As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox双音码延时时间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label双音码延时时间 As System.Windows.Forms.Label
    Friend WithEvents ComboBox首位码延时时间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label首位码延时时间 As System.Windows.Forms.Label
    Friend WithEvents ComboBox双音码静音时间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label双音码静音时间 As System.Windows.Forms.Label
    Friend WithEvents ComboBox功率 As System.Windows.Forms.ComboBox
    Friend WithEvents Label功率 As System.Windows.Forms.Label
    Friend WithEvents CheckBox侧音 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBoxPTTID码, TextBox遥晕, TextBox遥毙 and TextBox激活 each allow at most 10 characters, the same
    ''' limit as ColumnDTMF码 in DataGridView2.
    ''' </summary>
    Friend WithEvents TextBoxPTTID码 As System.Windows.Forms.TextBox
    Friend WithEvents LabelPTTID码 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPTTID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPTTID As System.Windows.Forms.Label
    Friend WithEvents CheckBox扫描 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox语音报号 As System.Windows.Forms.ComboBox
    Friend WithEvents Label语音报号 As System.Windows.Forms.Label
    Friend WithEvents ComboBox优先信道 As System.Windows.Forms.ComboBox
    Friend WithEvents Label优先信道 As System.Windows.Forms.Label
    Friend WithEvents ComboBox脱网模式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label脱网模式 As System.Windows.Forms.Label
    Friend WithEvents ComboBox省电模式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label省电模式 As System.Windows.Forms.Label
    Friend WithEvents ComboBox双监控信道 As System.Windows.Forms.ComboBox
    Friend WithEvents Label双监控信道 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTOT预报警时间 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTOT预报警时间 As System.Windows.Forms.Label
    Friend WithEvents ComboBox可再键时间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label可再键时间 As System.Windows.Forms.Label
    Friend WithEvents CheckBox报警并发PTTID As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox扫描指定信道 As System.Windows.Forms.ComboBox
    Friend WithEvents Label扫描指定信道 As System.Windows.Forms.Label
    Friend WithEvents ComboBox扫描回复信道模式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label主信道 As System.Windows.Forms.Label
    Friend WithEvents ComboBox主信道 As System.Windows.Forms.ComboBox
    Friend WithEvents Label扫描回复信道模式 As System.Windows.Forms.Label
    Friend WithEvents ComboBox指定信道报警 As System.Windows.Forms.ComboBox
    Friend WithEvents Label指定信道报警 As System.Windows.Forms.Label
    Friend WithEvents ComboBox单独工作时间表 As System.Windows.Forms.ComboBox
    Friend WithEvents Label单独工作时间表 As System.Windows.Forms.Label
    Friend WithEvents ComboBox长按时间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label长按时间 As System.Windows.Forms.Label
    Friend WithEvents GroupBox侧键 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GroupBox侧键1 and GroupBox侧键2 share the same inner layout: a short-press combo at y 22 and a
    ''' long-press combo at y 50, each 150 wide.
    ''' </summary>
    Friend WithEvents GroupBox侧键1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label侧键1长按 As System.Windows.Forms.Label
    Friend WithEvents ComboBox侧键1长按 As System.Windows.Forms.ComboBox
    Friend WithEvents Label侧键1短按 As System.Windows.Forms.Label
    Friend WithEvents ComboBox侧键1短按 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox侧键2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox侧键2长按 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox侧键2短按 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel繁 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' TabPage3 holds DataGridView2 on the left and GroupBoxDTMF on the right. Below the group sit
    ''' TextBox写频密码, TextBox写频新密码 and Button修改.
    ''' </summary>
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox电子串号 As System.Windows.Forms.TextBox
    Friend WithEvents Label电子串号 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' TabPage4 shows only TextBox密码 and Button1 at first. GroupBox7, which holds every other
    ''' control on this page, starts with Visible set to False.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox参数 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Button1 sits beside TextBox密码 and stays outside GroupBox7, so it is the one control on this
    ''' page that can be clicked while the group is hidden.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label密码 As System.Windows.Forms.Label
    Friend WithEvents TextBox390电调电压 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox370电调电压 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox350电调电压 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button参数写频 and Button参数读频 sit inside the hidden GroupBox7, so they cannot be clicked until
    ''' something makes that group visible.
    ''' </summary>
    Friend WithEvents Button参数写频 As System.Windows.Forms.Button
    Friend WithEvents Button参数读频 As System.Windows.Forms.Button
    ''' <summary>
    ''' The power grid in GroupBox功率调试 has five columns at x 10, 95, 180, 265 and 350. TextBox13,
    ''' TextBox12 and TextBox11 fill the x 350 column for the first three rows, at y 42, 70 and 98.
    ''' </summary>
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox5, TextBox8, TextBox7, TextBox6 and TextBox9 form the bottom row of the power grid at
    ''' y 154, placed left to right in that order. This is not the numeric order.
    ''' </summary>
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaration order here does not decide column order in a grid. That comes from the order
    ''' columns are added and from their DisplayIndex.
    ''' </summary>
    Friend WithEvents Column别名 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column别名 takes at most 6 characters and ColumnDTMF码 at most 10.
    ''' </summary>
    Friend WithEvents ColumnDTMF码 As System.Windows.Forms.DataGridViewTextBoxColumn

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched. Timer1 and SerialPort1 were both created with Me.components, so
            ' this call is what releases them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Texts and ComboBox items come from Form1's resources: Language_rs applies them by control name
    ''' at every start and language switch, so only the item counts are loaded here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New MenuStrip()
        Me.ToolStrip1 = New ToolStrip()
        Me.StatusStrip1 = New StatusStrip()
        Me.TabControl嵌入信息 = New TabControl()
        Me.DataGridView1 = New DataGridView()
        Me.文件FToolStripMenuItem = New ToolStripMenuItem()
        Me.新建NToolStripMenuItem = New ToolStripMenuItem()
        Me.打开OToolStripMenuItem = New ToolStripMenuItem()
        Me.保存SToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.退出XToolStripMenuItem = New ToolStripMenuItem()
        Me.编辑PToolStripMenuItem = New ToolStripMenuItem()
        Me.读频RToolStripMenuItem = New ToolStripMenuItem()
        Me.写频WToolStripMenuItem = New ToolStripMenuItem()
        Me.通信端口CToolStripMenuItem = New ToolStripMenuItem()
        Me.帮助HToolStripMenuItem = New ToolStripMenuItem()
        Me.关于TCToolStripMenuItem = New ToolStripMenuItem()
        Me.COMToolStripMenuItem = New ToolStripComboBox()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.ToolStripButton2 = New ToolStripButton()
        Me.ToolStripButton3 = New ToolStripButton()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ToolStripButton4 = New ToolStripButton()
        Me.ToolStripButton5 = New ToolStripButton()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.ToolStripLabel1 = New ToolStripLabel()
        Me.ToolStripLabel2 = New ToolStripLabel()
        Me.ToolStripLabel繁 = New ToolStripLabel()
        Me.ToolStripStatusLabel端口 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel频率范围 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel最后编程日期 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel版本 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel序列号 = New ToolStripStatusLabel()
        Me.Column接收频率 = New DataGridViewTextBoxColumn()
        Me.Column发射频率 = New DataGridViewTextBoxColumn()
        Me.Column亚音频解码 = New DataGridViewComboBoxColumn()
        Me.Column亚音频编码 = New DataGridViewComboBoxColumn()
        Me.Column发射功率 = New DataGridViewComboBoxColumn()
        Me.Column宽窄带 = New DataGridViewComboBoxColumn()
        Me.Column扫描添加 = New DataGridViewComboBoxColumn()
        Me.Column繁忙禁发 = New DataGridViewComboBoxColumn()
        Me.ColumnDTMF = New DataGridViewComboBoxColumn()
        Me.Column静噪模式 = New DataGridViewComboBoxColumn()
        Me.Column信道 = New DataGridViewComboBoxColumn()
        Me.Column信令 = New DataGridViewComboBoxColumn()
        Me.Column别名 = New DataGridViewTextBoxColumn()
        Me.ColumnDTMF码 = New DataGridViewTextBoxColumn()
        Me.TabPage1 = New TabPage()
        Me.TabPage2 = New TabPage()
        Me.TabPage3 = New TabPage()
        Me.TabPage4 = New TabPage()
        Me.GroupBox1 = New GroupBox()
        Me.Label1机型 = New Label()
        Me.ComboBox机型 = New ComboBox()
        Me.Label1 = New Label()
        Me.ComboBox静噪等级 = New ComboBox()
        Me.Label4 = New Label()
        Me.ComboBox超时禁发 = New ComboBox()
        Me.Label2 = New Label()
        Me.ComboBox声控增益 = New ComboBox()
        Me.Label3 = New Label()
        Me.ComboBox声控延时时间 = New ComboBox()
        Me.Label尾音消除 = New Label()
        Me.ComboBox尾音消除 = New ComboBox()
        Me.Label语音报号 = New Label()
        Me.ComboBox语音报号 = New ComboBox()
        Me.Label优先信道 = New Label()
        Me.ComboBox优先信道 = New ComboBox()
        Me.Label紧急呼叫开关 = New Label()
        Me.ComboBox紧急呼叫开关 = New ComboBox()
        Me.Label12 = New Label()
        Me.ComboBox扫描恢复 = New ComboBox()
        Me.Label13 = New Label()
        Me.ComboBox自动联系身份 = New ComboBox()
        Me.Label14 = New Label()
        Me.ComboBox主机发码间隔 = New ComboBox()
        Me.Label16 = New Label()
        Me.ComboBox从机超时时间 = New ComboBox()
        Me.Label17 = New Label()
        Me.ComboBox从机报警间隔 = New ComboBox()
        Me.Label15 = New Label()
        Me.ComboBox1750信令 = New ComboBox()
        Me.GroupBox2 = New GroupBox()
        Me.CheckBox省电 = New CheckBox()
        Me.CheckBox按键音 = New CheckBox()
        Me.CheckBox声控开关 = New CheckBox()
        Me.CheckBox拒绝紧急报警 = New CheckBox()
        Me.CheckBox信道播报 = New CheckBox()
        Me.CheckBox开机提示音 = New CheckBox()
        Me.CheckBox1750 = New CheckBox()
        Me.CheckBox耳语 = New CheckBox()
        Me.CheckBox自动联系 = New CheckBox()
        Me.GroupBox侧键 = New GroupBox()
        Me.GroupBox侧键1 = New GroupBox()
        Me.Label侧键1短按 = New Label()
        Me.ComboBox侧键1短按 = New ComboBox()
        Me.Label侧键1长按 = New Label()
        Me.ComboBox侧键1长按 = New ComboBox()
        Me.GroupBox侧键2 = New GroupBox()
        Me.Label6 = New Label()
        Me.ComboBox侧键2短按 = New ComboBox()
        Me.Label5 = New Label()
        Me.ComboBox侧键2长按 = New ComboBox()
        Me.DataGridView2 = New DataGridView()
        Me.GroupBoxDTMF = New GroupBox()
        Me.Label双音码延时时间 = New Label()
        Me.ComboBox双音码延时时间 = New ComboBox()
        Me.Label双音码静音时间 = New Label()
        Me.ComboBox双音码静音时间 = New ComboBox()
        Me.Label首位码延时时间 = New Label()
        Me.ComboBox首位码延时时间 = New ComboBox()
        Me.Label18 = New Label()
        Me.ComboBox预载波时间 = New ComboBox()
        Me.Label19 = New Label()
        Me.ComboBox特殊码延时 = New ComboBox()
        Me.Label20 = New Label()
        Me.ComboBox自动复位时间 = New ComboBox()
        Me.Label21 = New Label()
        Me.ComboBox组码 = New ComboBox()
        Me.Label22 = New Label()
        Me.ComboBoxDTMF工作状态 = New ComboBox()
        Me.LabelPTTID = New Label()
        Me.ComboBoxPTTID = New ComboBox()
        Me.LabelPTTID码 = New Label()
        Me.TextBoxPTTID码 = New TextBox()
        Me.Label23 = New Label()
        Me.TextBox遥晕 = New TextBox()
        Me.Label24 = New Label()
        Me.TextBox遥毙 = New TextBox()
        Me.Label25 = New Label()
        Me.TextBox激活 = New TextBox()
        Me.CheckBox发送ANI = New CheckBox()
        Me.CheckBox侧音 = New CheckBox()
        Me.Label26 = New Label()
        Me.TextBox写频密码 = New TextBox()
        Me.Label27 = New Label()
        Me.TextBox写频新密码 = New TextBox()
        Me.Button修改 = New Button()
        Me.Label密码 = New Label()
        Me.TextBox密码 = New TextBox()
        Me.Button1 = New Button()
        Me.GroupBox7 = New GroupBox()
        Me.Button参数读频 = New Button()
        Me.Button参数写频 = New Button()
        Me.GroupBox功率调试 = New GroupBox()
        Me.Label功率调整频率 = New Label()
        Me.Label高功率 = New Label()
        Me.Label中功率 = New Label()
        Me.Label低功率 = New Label()
        Me.Label28 = New Label()
        Me.TextBox低频率 = New TextBox()
        Me.TextBox低频率高功率 = New TextBox()
        Me.TextBox低频率中功率 = New TextBox()
        Me.TextBox低频率低功率 = New TextBox()
        Me.TextBox13 = New TextBox()
        Me.TextBox中频率 = New TextBox()
        Me.TextBox中频率高功率 = New TextBox()
        Me.TextBox中频率中功率 = New TextBox()
        Me.TextBox中频率低功率 = New TextBox()
        Me.TextBox12 = New TextBox()
        Me.TextBox高频率 = New TextBox()
        Me.TextBox高频率高功率 = New TextBox()
        Me.TextBox高频率中功率 = New TextBox()
        Me.TextBox高频率低功率 = New TextBox()
        Me.TextBox11 = New TextBox()
        Me.TextBox4 = New TextBox()
        Me.TextBox3 = New TextBox()
        Me.TextBox2 = New TextBox()
        Me.TextBox1 = New TextBox()
        Me.TextBox10 = New TextBox()
        Me.TextBox5 = New TextBox()
        Me.TextBox8 = New TextBox()
        Me.TextBox7 = New TextBox()
        Me.TextBox6 = New TextBox()
        Me.TextBox9 = New TextBox()
        Me.GroupBox6 = New GroupBox()
        Me.Label调试静噪等级1级 = New Label()
        Me.TextBox调试静噪等级1级 = New TextBox()
        Me.Label调试静噪等级9级 = New Label()
        Me.TextBox调试静噪等级9级 = New TextBox()
        Me.Label63 = New Label()
        Me.TextBox调试VOX等级1级 = New TextBox()
        Me.Label62 = New Label()
        Me.TextBox调试VOX等级9级 = New TextBox()
        Me.Label61 = New Label()
        Me.TextBox待机低压 = New TextBox()
        Me.Label60 = New Label()
        Me.TextBox待机1级 = New TextBox()
        Me.Label59 = New Label()
        Me.TextBox待机2级 = New TextBox()
        Me.Label58 = New Label()
        Me.TextBox发射低压 = New TextBox()
        Me.Label57 = New Label()
        Me.TextBox发射1级 = New TextBox()
        Me.Label56 = New Label()
        Me.TextBox发射2级 = New TextBox()
        Me.Label10 = New Label()
        Me.TextBox发射最高电压 = New TextBox()
        Me.Label11 = New Label()
        Me.TextBox晶体偏差 = New TextBox()
        Me.GroupBox调试宽带 = New GroupBox()
        Me.Label55 = New Label()
        Me.TextBox宽频偏 = New TextBox()
        Me.Label54 = New Label()
        Me.TextBox宽CTC频偏 = New TextBox()
        Me.Label35 = New Label()
        Me.TextBox宽DCS频偏 = New TextBox()
        Me.Label34 = New Label()
        Me.TextBox宽DTMF幅度 = New TextBox()
        Me.Label33 = New Label()
        Me.TextBox宽1750幅度 = New TextBox()
        Me.Label32 = New Label()
        Me.TextBox宽4095MHZ频偏 = New TextBox()
        Me.Label31 = New Label()
        Me.TextBox宽4550MHZ频偏 = New TextBox()
        Me.GroupBox调试窄带 = New GroupBox()
        Me.Label53 = New Label()
        Me.TextBox窄频偏 = New TextBox()
        Me.Label52 = New Label()
        Me.TextBox窄CTC频偏 = New TextBox()
        Me.Label51 = New Label()
        Me.TextBox窄DCS频偏 = New TextBox()
        Me.Label50 = New Label()
        Me.TextBox窄DTMF幅度 = New TextBox()
        Me.Label49 = New Label()
        Me.TextBox窄1750幅度 = New TextBox()
        Me.Label48 = New Label()
        Me.TextBox窄4095MHZ频偏 = New TextBox()
        Me.Label47 = New Label()
        Me.TextBox窄4550MHZ频偏 = New TextBox()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.Timer1 = New Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SuspendLayout()
        '
        'MenuStrip1, ToolStrip1, StatusStrip1
        '
        Me.文件FToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.新建NToolStripMenuItem, Me.打开OToolStripMenuItem, Me.保存SToolStripMenuItem, Me.ToolStripSeparator1, Me.退出XToolStripMenuItem})
        Me.编辑PToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.读频RToolStripMenuItem, Me.写频WToolStripMenuItem, Me.通信端口CToolStripMenuItem})
        Me.帮助HToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.关于TCToolStripMenuItem})
        Me.通信端口CToolStripMenuItem.DropDownItems.Add(Me.COMToolStripMenuItem)
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.文件FToolStripMenuItem, Me.编辑PToolStripMenuItem, Me.帮助HToolStripMenuItem})
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripLabel繁})
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripStatusLabel端口, Me.ToolStripStatusLabel频率范围, Me.ToolStripStatusLabel最后编程日期, Me.ToolStripStatusLabel版本, Me.ToolStripStatusLabel序列号})
        Me.文件FToolStripMenuItem.Name = "文件FToolStripMenuItem"
        Me.编辑PToolStripMenuItem.Name = "编辑PToolStripMenuItem"
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        Me.新建NToolStripMenuItem.Name = "新建NToolStripMenuItem"
        Me.打开OToolStripMenuItem.Name = "打开OToolStripMenuItem"
        Me.保存SToolStripMenuItem.Name = "保存SToolStripMenuItem"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.退出XToolStripMenuItem.Name = "退出XToolStripMenuItem"
        Me.读频RToolStripMenuItem.Name = "读频RToolStripMenuItem"
        Me.写频WToolStripMenuItem.Name = "写频WToolStripMenuItem"
        Me.通信端口CToolStripMenuItem.Name = "通信端口CToolStripMenuItem"
        Me.关于TCToolStripMenuItem.Name = "关于TCToolStripMenuItem"
        Me.COMToolStripMenuItem.Name = "COMToolStripMenuItem"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel繁.Name = "ToolStripLabel繁"
        Me.ToolStripStatusLabel端口.Name = "ToolStripStatusLabel端口"
        Me.ToolStripStatusLabel频率范围.Name = "ToolStripStatusLabel频率范围"
        Me.ToolStripStatusLabel最后编程日期.Name = "ToolStripStatusLabel最后编程日期"
        Me.ToolStripStatusLabel版本.Name = "ToolStripStatusLabel版本"
        Me.ToolStripStatusLabel序列号.Name = "ToolStripStatusLabel序列号"
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel频率范围.Text = "400-470MHz"
        Me.COMToolStripMenuItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'DataGridView1, DataGridView2: Form1_Load sets the row counts
        '
        Me.Column接收频率.Name = "Column接收频率"
        Me.Column发射频率.Name = "Column发射频率"
        Me.Column亚音频解码.Name = "Column亚音频解码"
        Me.Column亚音频编码.Name = "Column亚音频编码"
        Me.Column发射功率.Name = "Column发射功率"
        Me.Column宽窄带.Name = "Column宽窄带"
        Me.Column扫描添加.Name = "Column扫描添加"
        Me.Column繁忙禁发.Name = "Column繁忙禁发"
        Me.ColumnDTMF.Name = "ColumnDTMF"
        Me.Column静噪模式.Name = "Column静噪模式"
        Me.Column信道.Name = "Column信道"
        Me.Column信令.Name = "Column信令"
        Me.DataGridView1.Columns.AddRange(New DataGridViewColumn() {Me.Column接收频率, Me.Column发射频率, Me.Column亚音频解码, Me.Column亚音频编码, Me.Column发射功率, Me.Column宽窄带, Me.Column扫描添加, Me.Column繁忙禁发, Me.ColumnDTMF, Me.Column静噪模式, Me.Column信道, Me.Column信令})
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.RowHeadersWidth = 60
        Me.Column别名.Name = "Column别名"
        Me.ColumnDTMF码.Name = "ColumnDTMF码"
        Me.DataGridView2.Columns.AddRange(New DataGridViewColumn() {Me.Column别名, Me.ColumnDTMF码})
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.RowHeadersWidth = 60
        Me.Column别名.MaxInputLength = 6
        Me.ColumnDTMF码.MaxInputLength = 10
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.DataGridView1.Name = "DataGridView1"
        '
        'Tabs and their controls, placed in their containers
        '
        Me.TabControl嵌入信息.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl嵌入信息.Name = "TabControl嵌入信息"
        Place(Me.TabControl嵌入信息, Me.TabPage1, "TabPage1", 0, 0)
        Place(Me.TabControl嵌入信息, Me.TabPage2, "TabPage2", 0, 0)
        Place(Me.TabControl嵌入信息, Me.TabPage3, "TabPage3", 0, 0)
        Place(Me.TabControl嵌入信息, Me.TabPage4, "TabPage4", 0, 0)
        Place(Me.TabPage2, Me.GroupBox1, "GroupBox1", 8, 8, 560, 300)
        Place(Me.GroupBox1, Me.Label1机型, "Label1机型", 10, 28, 130)
        Place(Me.GroupBox1, Me.ComboBox机型, "ComboBox机型", 145, 24, 120)
        AddResourceItems(Me.ComboBox机型, resources)
        Place(Me.GroupBox1, Me.Label1, "Label1", 10, 58, 130)
        Place(Me.GroupBox1, Me.ComboBox静噪等级, "ComboBox静噪等级", 145, 54, 120)
        AddResourceItems(Me.ComboBox静噪等级, resources)
        Place(Me.GroupBox1, Me.Label4, "Label4", 10, 88, 130)
        Place(Me.GroupBox1, Me.ComboBox超时禁发, "ComboBox超时禁发", 145, 84, 120)
        AddResourceItems(Me.ComboBox超时禁发, resources)
        Place(Me.GroupBox1, Me.Label2, "Label2", 10, 118, 130)
        Place(Me.GroupBox1, Me.ComboBox声控增益, "ComboBox声控增益", 145, 114, 120)
        AddResourceItems(Me.ComboBox声控增益, resources)
        Place(Me.GroupBox1, Me.Label3, "Label3", 10, 148, 130)
        Place(Me.GroupBox1, Me.ComboBox声控延时时间, "ComboBox声控延时时间", 145, 144, 120)
        AddResourceItems(Me.ComboBox声控延时时间, resources)
        Place(Me.GroupBox1, Me.Label尾音消除, "Label尾音消除", 10, 178, 130)
        Place(Me.GroupBox1, Me.ComboBox尾音消除, "ComboBox尾音消除", 145, 174, 120)
        AddResourceItems(Me.ComboBox尾音消除, resources)
        Place(Me.GroupBox1, Me.Label语音报号, "Label语音报号", 10, 208, 130)
        Place(Me.GroupBox1, Me.ComboBox语音报号, "ComboBox语音报号", 145, 204, 120)
        AddResourceItems(Me.ComboBox语音报号, resources)
        Place(Me.GroupBox1, Me.Label优先信道, "Label优先信道", 10, 238, 130)
        Place(Me.GroupBox1, Me.ComboBox优先信道, "ComboBox优先信道", 145, 234, 120)
        AddResourceItems(Me.ComboBox优先信道, resources)
        Place(Me.GroupBox1, Me.Label紧急呼叫开关, "Label紧急呼叫开关", 10, 268, 130)
        Place(Me.GroupBox1, Me.ComboBox紧急呼叫开关, "ComboBox紧急呼叫开关", 145, 264, 120)
        AddResourceItems(Me.ComboBox紧急呼叫开关, resources)
        Place(Me.GroupBox1, Me.Label12, "Label12", 290, 28, 130)
        Place(Me.GroupBox1, Me.ComboBox扫描恢复, "ComboBox扫描恢复", 425, 24, 120)
        AddResourceItems(Me.ComboBox扫描恢复, resources)
        Place(Me.GroupBox1, Me.Label13, "Label13", 290, 58, 130)
        Place(Me.GroupBox1, Me.ComboBox自动联系身份, "ComboBox自动联系身份", 425, 54, 120)
        AddResourceItems(Me.ComboBox自动联系身份, resources)
        Place(Me.GroupBox1, Me.Label14, "Label14", 290, 88, 130)
        Place(Me.GroupBox1, Me.ComboBox主机发码间隔, "ComboBox主机发码间隔", 425, 84, 120)
        AddResourceItems(Me.ComboBox主机发码间隔, resources)
        Place(Me.GroupBox1, Me.Label16, "Label16", 290, 118, 130)
        Place(Me.GroupBox1, Me.ComboBox从机超时时间, "ComboBox从机超时时间", 425, 114, 120)
        AddResourceItems(Me.ComboBox从机超时时间, resources)
        Place(Me.GroupBox1, Me.Label17, "Label17", 290, 148, 130)
        Place(Me.GroupBox1, Me.ComboBox从机报警间隔, "ComboBox从机报警间隔", 425, 144, 120)
        AddResourceItems(Me.ComboBox从机报警间隔, resources)
        Place(Me.GroupBox1, Me.Label15, "Label15", 290, 178, 130)
        Place(Me.GroupBox1, Me.ComboBox1750信令, "ComboBox1750信令", 425, 174, 120)
        AddResourceItems(Me.ComboBox1750信令, resources)
        Place(Me.TabPage2, Me.GroupBox2, "GroupBox2", 580, 8, 200, 300)
        Place(Me.GroupBox2, Me.CheckBox省电, "CheckBox省电", 12, 24, 180)
        Place(Me.GroupBox2, Me.CheckBox按键音, "CheckBox按键音", 12, 54, 180)
        Place(Me.GroupBox2, Me.CheckBox声控开关, "CheckBox声控开关", 12, 84, 180)
        Place(Me.GroupBox2, Me.CheckBox拒绝紧急报警, "CheckBox拒绝紧急报警", 12, 114, 180)
        Place(Me.GroupBox2, Me.CheckBox信道播报, "CheckBox信道播报", 12, 144, 180)
        Place(Me.GroupBox2, Me.CheckBox开机提示音, "CheckBox开机提示音", 12, 174, 180)
        Place(Me.GroupBox2, Me.CheckBox1750, "CheckBox1750", 12, 204, 180)
        Place(Me.GroupBox2, Me.CheckBox耳语, "CheckBox耳语", 12, 234, 180)
        Place(Me.GroupBox2, Me.CheckBox自动联系, "CheckBox自动联系", 12, 264, 180)
        Place(Me.TabPage2, Me.GroupBox侧键, "GroupBox侧键", 8, 316, 560, 110)
        Place(Me.GroupBox侧键, Me.GroupBox侧键1, "GroupBox侧键1", 8, 20, 268, 82)
        Place(Me.GroupBox侧键1, Me.Label侧键1短按, "Label侧键1短按", 10, 26, 80)
        Place(Me.GroupBox侧键1, Me.ComboBox侧键1短按, "ComboBox侧键1短按", 100, 22, 150)
        AddResourceItems(Me.ComboBox侧键1短按, resources)
        Place(Me.GroupBox侧键1, Me.Label侧键1长按, "Label侧键1长按", 10, 54, 80)
        Place(Me.GroupBox侧键1, Me.ComboBox侧键1长按, "ComboBox侧键1长按", 100, 50, 150)
        AddResourceItems(Me.ComboBox侧键1长按, resources)
        Place(Me.GroupBox侧键, Me.GroupBox侧键2, "GroupBox侧键2", 284, 20, 268, 82)
        Place(Me.GroupBox侧键2, Me.Label6, "Label6", 10, 26, 80)
        Place(Me.GroupBox侧键2, Me.ComboBox侧键2短按, "ComboBox侧键2短按", 100, 22, 150)
        AddResourceItems(Me.ComboBox侧键2短按, resources)
        Place(Me.GroupBox侧键2, Me.Label5, "Label5", 10, 54, 80)
        Place(Me.GroupBox侧键2, Me.ComboBox侧键2长按, "ComboBox侧键2长按", 100, 50, 150)
        AddResourceItems(Me.ComboBox侧键2长按, resources)
        Place(Me.TabPage3, Me.DataGridView2, "DataGridView2", 8, 8, 300, 420)
        Place(Me.TabPage3, Me.GroupBoxDTMF, "GroupBoxDTMF", 320, 8, 580, 270)
        Place(Me.GroupBoxDTMF, Me.Label双音码延时时间, "Label双音码延时时间", 10, 28, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox双音码延时时间, "ComboBox双音码延时时间", 155, 24, 110)
        AddResourceItems(Me.ComboBox双音码延时时间, resources)
        Place(Me.GroupBoxDTMF, Me.Label双音码静音时间, "Label双音码静音时间", 10, 58, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox双音码静音时间, "ComboBox双音码静音时间", 155, 54, 110)
        AddResourceItems(Me.ComboBox双音码静音时间, resources)
        Place(Me.GroupBoxDTMF, Me.Label首位码延时时间, "Label首位码延时时间", 10, 88, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox首位码延时时间, "ComboBox首位码延时时间", 155, 84, 110)
        AddResourceItems(Me.ComboBox首位码延时时间, resources)
        Place(Me.GroupBoxDTMF, Me.Label18, "Label18", 10, 118, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox预载波时间, "ComboBox预载波时间", 155, 114, 110)
        AddResourceItems(Me.ComboBox预载波时间, resources)
        Place(Me.GroupBoxDTMF, Me.Label19, "Label19", 10, 148, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox特殊码延时, "ComboBox特殊码延时", 155, 144, 110)
        AddResourceItems(Me.ComboBox特殊码延时, resources)
        Place(Me.GroupBoxDTMF, Me.Label20, "Label20", 10, 178, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox自动复位时间, "ComboBox自动复位时间", 155, 174, 110)
        AddResourceItems(Me.ComboBox自动复位时间, resources)
        Place(Me.GroupBoxDTMF, Me.Label21, "Label21", 10, 208, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBox组码, "ComboBox组码", 155, 204, 110)
        AddResourceItems(Me.ComboBox组码, resources)
        Place(Me.GroupBoxDTMF, Me.Label22, "Label22", 300, 28, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBoxDTMF工作状态, "ComboBoxDTMF工作状态", 445, 24, 110)
        AddResourceItems(Me.ComboBoxDTMF工作状态, resources)
        Place(Me.GroupBoxDTMF, Me.LabelPTTID, "LabelPTTID", 300, 58, 140)
        Place(Me.GroupBoxDTMF, Me.ComboBoxPTTID, "ComboBoxPTTID", 445, 54, 110)
        AddResourceItems(Me.ComboBoxPTTID, resources)
        Place(Me.GroupBoxDTMF, Me.LabelPTTID码, "LabelPTTID码", 300, 88, 140)
        Place(Me.GroupBoxDTMF, Me.TextBoxPTTID码, "TextBoxPTTID码", 445, 84, 110)
        Place(Me.GroupBoxDTMF, Me.Label23, "Label23", 300, 118, 140)
        Place(Me.GroupBoxDTMF, Me.TextBox遥晕, "TextBox遥晕", 445, 114, 110)
        Place(Me.GroupBoxDTMF, Me.Label24, "Label24", 300, 148, 140)
        Place(Me.GroupBoxDTMF, Me.TextBox遥毙, "TextBox遥毙", 445, 144, 110)
        Place(Me.GroupBoxDTMF, Me.Label25, "Label25", 300, 178, 140)
        Place(Me.GroupBoxDTMF, Me.TextBox激活, "TextBox激活", 445, 174, 110)
        Place(Me.GroupBoxDTMF, Me.CheckBox发送ANI, "CheckBox发送ANI", 300, 204, 130)
        Place(Me.GroupBoxDTMF, Me.CheckBox侧音, "CheckBox侧音", 440, 204, 130)
        Place(Me.TabPage3, Me.Label26, "Label26", 330, 294, 100)
        Place(Me.TabPage3, Me.TextBox写频密码, "TextBox写频密码", 435, 290, 110)
        Place(Me.TabPage3, Me.Label27, "Label27", 330, 324, 100)
        Place(Me.TabPage3, Me.TextBox写频新密码, "TextBox写频新密码", 435, 320, 110)
        Place(Me.TabPage3, Me.Button修改, "Button修改", 560, 318, 90)
        Place(Me.TabPage4, Me.Label密码, "Label密码", 10, 14, 80)
        Place(Me.TabPage4, Me.TextBox密码, "TextBox密码", 95, 10, 110)
        Place(Me.TabPage4, Me.Button1, "Button1", 215, 8, 80)
        Place(Me.TabPage4, Me.GroupBox7, "GroupBox7", 8, 40, 900, 420)
        Place(Me.GroupBox7, Me.Button参数读频, "Button参数读频", 10, 20, 110)
        Place(Me.GroupBox7, Me.Button参数写频, "Button参数写频", 130, 20, 110)
        Place(Me.GroupBox7, Me.GroupBox功率调试, "GroupBox功率调试", 10, 52, 440, 190)
        Place(Me.GroupBox功率调试, Me.Label功率调整频率, "Label功率调整频率", 10, 20, 80)
        Place(Me.GroupBox功率调试, Me.Label高功率, "Label高功率", 95, 20, 80)
        Place(Me.GroupBox功率调试, Me.Label中功率, "Label中功率", 180, 20, 80)
        Place(Me.GroupBox功率调试, Me.Label低功率, "Label低功率", 265, 20, 80)
        Place(Me.GroupBox功率调试, Me.Label28, "Label28", 350, 20, 80)
        Place(Me.GroupBox功率调试, Me.TextBox低频率, "TextBox低频率", 10, 42, 80)
        Place(Me.GroupBox功率调试, Me.TextBox低频率高功率, "TextBox低频率高功率", 95, 42, 80)
        Place(Me.GroupBox功率调试, Me.TextBox低频率中功率, "TextBox低频率中功率", 180, 42, 80)
        Place(Me.GroupBox功率调试, Me.TextBox低频率低功率, "TextBox低频率低功率", 265, 42, 80)
        Place(Me.GroupBox功率调试, Me.TextBox13, "TextBox13", 350, 42, 80)
        Place(Me.GroupBox功率调试, Me.TextBox中频率, "TextBox中频率", 10, 70, 80)
        Place(Me.GroupBox功率调试, Me.TextBox中频率高功率, "TextBox中频率高功率", 95, 70, 80)
        Place(Me.GroupBox功率调试, Me.TextBox中频率中功率, "TextBox中频率中功率", 180, 70, 80)
        Place(Me.GroupBox功率调试, Me.TextBox中频率低功率, "TextBox中频率低功率", 265, 70, 80)
        Place(Me.GroupBox功率调试, Me.TextBox12, "TextBox12", 350, 70, 80)
        Place(Me.GroupBox功率调试, Me.TextBox高频率, "TextBox高频率", 10, 98, 80)
        Place(Me.GroupBox功率调试, Me.TextBox高频率高功率, "TextBox高频率高功率", 95, 98, 80)
        Place(Me.GroupBox功率调试, Me.TextBox高频率中功率, "TextBox高频率中功率", 180, 98, 80)
        Place(Me.GroupBox功率调试, Me.TextBox高频率低功率, "TextBox高频率低功率", 265, 98, 80)
        Place(Me.GroupBox功率调试, Me.TextBox11, "TextBox11", 350, 98, 80)
        Place(Me.GroupBox功率调试, Me.TextBox4, "TextBox4", 10, 126, 80)
        Place(Me.GroupBox功率调试, Me.TextBox3, "TextBox3", 95, 126, 80)
        Place(Me.GroupBox功率调试, Me.TextBox2, "TextBox2", 180, 126, 80)
        Place(Me.GroupBox功率调试, Me.TextBox1, "TextBox1", 265, 126, 80)
        Place(Me.GroupBox功率调试, Me.TextBox10, "TextBox10", 350, 126, 80)
        Place(Me.GroupBox功率调试, Me.TextBox5, "TextBox5", 10, 154, 80)
        Place(Me.GroupBox功率调试, Me.TextBox8, "TextBox8", 95, 154, 80)
        Place(Me.GroupBox功率调试, Me.TextBox7, "TextBox7", 180, 154, 80)
        Place(Me.GroupBox功率调试, Me.TextBox6, "TextBox6", 265, 154, 80)
        Place(Me.GroupBox功率调试, Me.TextBox9, "TextBox9", 350, 154, 80)
        Place(Me.GroupBox7, Me.GroupBox6, "GroupBox6", 460, 52, 430, 190)
        Place(Me.GroupBox6, Me.Label调试静噪等级1级, "Label调试静噪等级1级", 10, 24, 110)
        Place(Me.GroupBox6, Me.TextBox调试静噪等级1级, "TextBox调试静噪等级1级", 125, 20, 80)
        Place(Me.GroupBox6, Me.Label调试静噪等级9级, "Label调试静噪等级9级", 10, 52, 110)
        Place(Me.GroupBox6, Me.TextBox调试静噪等级9级, "TextBox调试静噪等级9级", 125, 48, 80)
        Place(Me.GroupBox6, Me.Label63, "Label63", 10, 80, 110)
        Place(Me.GroupBox6, Me.TextBox调试VOX等级1级, "TextBox调试VOX等级1级", 125, 76, 80)
        Place(Me.GroupBox6, Me.Label62, "Label62", 10, 108, 110)
        Place(Me.GroupBox6, Me.TextBox调试VOX等级9级, "TextBox调试VOX等级9级", 125, 104, 80)
        Place(Me.GroupBox6, Me.Label61, "Label61", 10, 136, 110)
        Place(Me.GroupBox6, Me.TextBox待机低压, "TextBox待机低压", 125, 132, 80)
        Place(Me.GroupBox6, Me.Label60, "Label60", 10, 164, 110)
        Place(Me.GroupBox6, Me.TextBox待机1级, "TextBox待机1级", 125, 160, 80)
        Place(Me.GroupBox6, Me.Label59, "Label59", 220, 24, 110)
        Place(Me.GroupBox6, Me.TextBox待机2级, "TextBox待机2级", 335, 20, 80)
        Place(Me.GroupBox6, Me.Label58, "Label58", 220, 52, 110)
        Place(Me.GroupBox6, Me.TextBox发射低压, "TextBox发射低压", 335, 48, 80)
        Place(Me.GroupBox6, Me.Label57, "Label57", 220, 80, 110)
        Place(Me.GroupBox6, Me.TextBox发射1级, "TextBox发射1级", 335, 76, 80)
        Place(Me.GroupBox6, Me.Label56, "Label56", 220, 108, 110)
        Place(Me.GroupBox6, Me.TextBox发射2级, "TextBox发射2级", 335, 104, 80)
        Place(Me.GroupBox6, Me.Label10, "Label10", 220, 136, 110)
        Place(Me.GroupBox6, Me.TextBox发射最高电压, "TextBox发射最高电压", 335, 132, 80)
        Place(Me.GroupBox6, Me.Label11, "Label11", 220, 164, 110)
        Place(Me.GroupBox6, Me.TextBox晶体偏差, "TextBox晶体偏差", 335, 160, 80)
        Place(Me.GroupBox7, Me.GroupBox调试宽带, "GroupBox调试宽带", 10, 250, 440, 150)
        Place(Me.GroupBox调试宽带, Me.Label55, "Label55", 10, 24, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽频偏, "TextBox宽频偏", 125, 20, 80)
        Place(Me.GroupBox调试宽带, Me.Label54, "Label54", 10, 52, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽CTC频偏, "TextBox宽CTC频偏", 125, 48, 80)
        Place(Me.GroupBox调试宽带, Me.Label35, "Label35", 10, 80, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽DCS频偏, "TextBox宽DCS频偏", 125, 76, 80)
        Place(Me.GroupBox调试宽带, Me.Label34, "Label34", 10, 108, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽DTMF幅度, "TextBox宽DTMF幅度", 125, 104, 80)
        Place(Me.GroupBox调试宽带, Me.Label33, "Label33", 220, 24, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽1750幅度, "TextBox宽1750幅度", 335, 20, 80)
        Place(Me.GroupBox调试宽带, Me.Label32, "Label32", 220, 52, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽4095MHZ频偏, "TextBox宽4095MHZ频偏", 335, 48, 80)
        Place(Me.GroupBox调试宽带, Me.Label31, "Label31", 220, 80, 110)
        Place(Me.GroupBox调试宽带, Me.TextBox宽4550MHZ频偏, "TextBox宽4550MHZ频偏", 335, 76, 80)
        Place(Me.GroupBox7, Me.GroupBox调试窄带, "GroupBox调试窄带", 460, 250, 430, 150)
        Place(Me.GroupBox调试窄带, Me.Label53, "Label53", 10, 24, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄频偏, "TextBox窄频偏", 125, 20, 80)
        Place(Me.GroupBox调试窄带, Me.Label52, "Label52", 10, 52, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄CTC频偏, "TextBox窄CTC频偏", 125, 48, 80)
        Place(Me.GroupBox调试窄带, Me.Label51, "Label51", 10, 80, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄DCS频偏, "TextBox窄DCS频偏", 125, 76, 80)
        Place(Me.GroupBox调试窄带, Me.Label50, "Label50", 10, 108, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄DTMF幅度, "TextBox窄DTMF幅度", 125, 104, 80)
        Place(Me.GroupBox调试窄带, Me.Label49, "Label49", 220, 24, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄1750幅度, "TextBox窄1750幅度", 335, 20, 80)
        Place(Me.GroupBox调试窄带, Me.Label48, "Label48", 220, 52, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄4095MHZ频偏, "TextBox窄4095MHZ频偏", 335, 48, 80)
        Place(Me.GroupBox调试窄带, Me.Label47, "Label47", 220, 80, 110)
        Place(Me.GroupBox调试窄带, Me.TextBox窄4550MHZ频偏, "TextBox窄4550MHZ频偏", 335, 76, 80)
        Me.TabControl嵌入信息.Controls.AddRange(New Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        Me.GroupBox7.Visible = False
        Me.TextBoxPTTID码.MaxLength = 10
        Me.TextBox遥晕.MaxLength = 10
        Me.TextBox遥毙.MaxLength = 10
        Me.TextBox激活.MaxLength = 10
        '
        'Timer1: the link counts 200 ticks (2 s) for a timeout and 128 ticks (1.28 s) between handshakes
        '
        Me.Timer1.Interval = 10
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(940, 600)
        Me.Controls.Add(Me.TabControl嵌入信息)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Names a control, by which Language_rs finds its resources, and adds it to its container at
    ''' the given place. A width or height of 0 keeps the control's default.
    ''' </summary>
    Private Shared Sub Place(ByVal Container As Control, ByVal Item As Control, ByVal Name As String, ByVal X As Integer, ByVal Y As Integer, Optional ByVal Width As Integer = 0, Optional ByVal Height As Integer = 0)
        ' Name is set before the control is added, so the control is already findable by name once
        ' it is in its container.
        Item.Name = Name
        Item.Location = New Point(X, Y)
        ' A width or height of zero or less keeps the control's default size. For example,
        ' Place(TabControl嵌入信息, TabPage1, "TabPage1", 0, 0) leaves the page's size to the tab
        ' control.
        If Width > 0 Then Item.Width = Width
        If Height > 0 Then Item.Height = Height
        ' Controls.Add appends to the container's collection, so the order of Place calls sets the
        ' z-order among siblings.
        Container.Controls.Add(Item)
    End Sub

    ''' <summary>
    ''' Loads a ComboBox's items under the keys that ApplyResource reapplies: "Name.Items", then
    ''' "Name.Items1", "Name.Items2" and so on, up to the first key that is missing.
    ''' </summary>
    Private Shared Sub AddResourceItems(ByVal Box As ComboBox, ByVal resources As System.ComponentModel.ComponentResourceManager)
        ' The first key has no numeric suffix. For ComboBox静噪等级 the keys are read as
        ' "ComboBox静噪等级.Items", then "ComboBox静噪等级.Items1", and so on.
        Dim Key As String = Box.Name & ".Items"
        ' GetString returns Nothing for a missing key, which ends the loop. If the first key is
        ' missing, the box is left empty, and any keys after a gap are never read.
        Do While resources.GetString(Key) IsNot Nothing
            ' Items.Add keeps duplicate strings, so two keys with the same text give two identical
            ' entries.
            Box.Items.Add(resources.GetString(Key))
            ' The next suffix comes from Items.Count. With an empty box: after adding the first
            ' item Count is 1, giving "…Items1", and after the second it is 2, giving "…Items2".
            ' The box must be empty on entry, because existing items would shift the suffix and
            ' skip keys.
            Key = Box.Name & ".Items" & Box.Items.Count
        Loop
    End Sub

End Class
