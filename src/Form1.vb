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
    Friend WithEvents 读频RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 写频WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于TCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通信端口CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the MenuItem suffix, this field is a ToolStripComboBox. Code must use combo members
    ''' such as Items, SelectedItem and Text, not menu item members such as Checked or
    ''' DropDownItems.
    ''' </summary>
    Friend WithEvents COMToolStripMenuItem As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel端口 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Dialog results must be checked for OK before FileName is used. After Cancel, FileName still
    ''' holds the last path or its initial value.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' This is the Windows Forms timer, so Tick runs on the UI thread. Its handler may touch
    ''' controls directly, but any slow work inside it, such as waiting on the serial port, freezes
    ''' the window until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox省电 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox按键音 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox超时禁发 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox声控增益 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox静噪等级 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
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
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox电子串号 As System.Windows.Forms.TextBox
    Friend WithEvents Label电子串号 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox参数 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label密码 As System.Windows.Forms.Label
    Friend WithEvents TextBox390电调电压 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox370电调电压 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox350电调电压 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button参数写频 As System.Windows.Forms.Button
    Friend WithEvents Button参数读频 As System.Windows.Forms.Button
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaration order here does not decide column order in a grid. That comes from the order
    ''' columns are added and from their DisplayIndex.
    ''' </summary>
    Friend WithEvents Column别名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDTMF码 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
