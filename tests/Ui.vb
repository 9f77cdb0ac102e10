Imports System.Reflection

''' <summary>
''' Stands in for the person at the program's own windows: shows Form1 as the application framework
''' does, types into grid cells, and answers the message boxes and dialogs that a job opens.
''' </summary>
Friend Module Ui

    Friend ReadOnly Property Forms As Global.JALRADOR.My.MyProject.MyForms
        Get
            Return Global.JALRADOR.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Shows a new default Form1 as a new start of the program does (Language is "en" until Load
    ''' reads Language.inc): a first start, with no Language.inc or 信道表 beside the program yet, or
    ''' a Restart that finds those the last window left.
    ''' </summary>
    Function Start(Optional ByVal Restart As Boolean = False) As Global.JALRADOR.Form1
        Forms.Form1 = Nothing
        Global.JALRADOR.publicva.Language = "en"
        If Not Restart Then
            File.Delete(Path.Combine(Application.StartupPath, "Language.inc"))
            File.Delete(Path.Combine(Application.StartupPath, "信道表"))
        End If
        Forms.Form1.Show()
        Application.DoEvents()
        Return Forms.Form1
    End Function

    ''' <summary>
    ''' Types Text into a cell and leaves it, so the grid raises CellValidating and CellEndEdit.
    ''' </summary>
    Sub TypeCell(ByVal Grid As DataGridView, ByVal Column As String, ByVal Row As Integer, ByVal Text As String)
        Grid.CurrentCell = Grid(Column, Row)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = Text
        Grid.EndEdit()
    End Sub

    ''' <summary>
    ''' Runs a job and answers every message box it shows with the button of Result, returning their
    ''' texts in order. OnDialog, when given, is called once for each other modal form the job opens.
    ''' A job still waiting after Seconds has its open modal forms closed, so no test hangs.
    ''' </summary>
    Function Answering(ByVal Job As Action, Optional ByVal Result As DialogResult = DialogResult.OK, Optional ByVal OnDialog As Action(Of Form) = Nothing, Optional ByVal Seconds As Integer = 30) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Seen As New List(Of Form)
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick,
            Sub()
                For Each Shown As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Shown.GetType().Name = "MessageBoxForm" Then
                        If Seen.Contains(Shown) Then Continue For
                        Seen.Add(Shown)
                        Texts.Add(CStr(Shown.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Shown)))
                        Dim Buttons = CType(Shown.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Shown), Button())
                        Dim Answer = If(Buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso (b.DialogResult = Result OrElse b.Text = Result.ToString())), Buttons(0))
                        Answer.PerformClick()
                    ElseIf Shown.Modal AndAlso Not Seen.Contains(Shown) Then
                        Seen.Add(Shown)
                        If OnDialog IsNot Nothing Then Shown.BeginInvoke(OnDialog, Shown)
                    ElseIf Shown.Modal AndAlso Now > Deadline Then
                        Shown.Close()
                    End If
                Next
            End Sub
        Watch.Start()
        Try
            Job()
        Finally
            Watch.Stop()
            Watch.Dispose()
        End Try
        Return Texts
    End Function

    ''' <summary>
    ''' Runs a job that opens the read or write dialog, presses the dialog's button and waits until the
    ''' session closes it, returning the texts of the message boxes on the way.
    ''' </summary>
    Function Transfer(ByVal Job As Action) As List(Of String)
        Return Answering(Job, OnDialog:=Sub(d) CType(d.Controls("Button1"), Button).PerformClick())
    End Function

    ''' <summary>
    ''' Types a port into the box under 通信端口C and leaves it, which applies it.
    ''' </summary>
    Sub UsePort(ByVal f As Global.JALRADOR.Form1, ByVal Port As String)
        f.COMToolStripMenuItem.ComboBox.Text = Port
        GetType(ToolStripItem).GetMethod("OnMouseLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.COMToolStripMenuItem, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Pumps window messages, so timers tick, until Done is true or Seconds have passed.
    ''' </summary>
    Function WaitUntil(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 15) As Boolean
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Done()
    End Function

    ''' <summary>
    ''' Presses a key in a control, as typing does; the KeyPress handlers mark it Handled to refuse it.
    ''' </summary>
    Function Press(ByVal Target As Control, ByVal Key As Char) As KeyPressEventArgs
        Press = New KeyPressEventArgs(Key)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Press})
    End Function

    ''' <summary>
    ''' Types a file name into an open or save dialog that is showing and presses its Open or Save button.
    ''' </summary>
    Sub ChooseFile(ByVal Dialog As FileDialog, ByVal FileName As String)
        CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog), ComboBox).Text = FileName
        CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog), Button).PerformClick()
    End Sub
    ''' <summary>
    ''' Fills a window with a whole setup as a person would: channels with each kind of tone and empty
    ''' ones between them, every option away from its default, DTMF entries and codes, and calibration.
    ''' </summary>
    Sub Fill(ByVal f As Global.JALRADOR.Form1)
        Dim g = f.DataGridView1
        TypeCell(g, "Column接收频率", 0, "446.00625")
        TypeCell(g, "Column接收频率", 2, "440.5")
        TypeCell(g, "Column发射频率", 2, "445.5")
        TypeCell(g, "Column接收频率", 5, "462.125")
        g("Column亚音频解码", 2).Value = "88.5"
        g("Column亚音频编码", 2).Value = "D023N"
        g("Column亚音频解码", 5).Value = "D754I"
        g("Column亚音频编码", 5).Value = "250.3"
        For Each Column In {f.Column发射功率, f.Column宽窄带, f.Column扫描添加, f.Column繁忙禁发, f.ColumnDTMF, f.Column静噪模式}
            g(Column.Name, 5).Value = Column.Items(Column.Items.Count - 1)
            g(Column.Name, 2).Value = Column.Items(0)
        Next
        For Each Box In Options(f).OfType(Of ComboBox)().Where(Function(b) b IsNot f.ComboBox机型)
            Box.SelectedIndex = Box.Items.Count - 1
        Next
        For Each Box In Options(f).OfType(Of CheckBox)()
            Box.Checked = Not Box.Checked
        Next
        TypeCell(f.DataGridView2, "Column别名", 0, "HOME")
        TypeCell(f.DataGridView2, "ColumnDTMF码", 0, "0123456789")
        TypeCell(f.DataGridView2, "Column别名", 3, "BASE01")
        TypeCell(f.DataGridView2, "ColumnDTMF码", 3, "ABCD*#")
        f.TextBox遥晕.Text = "1A2B"
        f.TextBox遥毙.Text = "*99#"
        f.TextBox激活.Text = "D0D0D0D0D0"
        f.TextBoxPTTID码.Text = "101"
        Dim k As Integer = 1
        For Each Box In Calibration(f)
            Box.Text = If({"TextBox低频率", "TextBox中频率", "TextBox高频率", "TextBox4", "TextBox5"}.Contains(Box.Name), String.Format("{0:000.00000}", 400 + k / 8), CStr(k))
            k += 1
        Next
    End Sub

    ''' <summary>
    ''' The option and DTMF controls, less the password boxes.
    ''' </summary>
    Function Options(ByVal f As Global.JALRADOR.Form1) As IEnumerable(Of Control)
        Return Descendants(f.TabPage2).Concat(Descendants(f.TabPage3)).Where(Function(c) c IsNot f.TextBox写频密码 AndAlso c IsNot f.TextBox写频新密码)
    End Function

    Function Calibration(ByVal f As Global.JALRADOR.Form1) As IEnumerable(Of TextBox)
        Return Descendants(f.GroupBox7).OfType(Of TextBox)()
    End Function

    Function Descendants(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>
    ''' What the window holds, language aside: grid texts, list cells as their item indexes, option
    ''' indexes and states, DTMF entries, and, with Coded, the stun, kill, activate and PTT-ID codes
    ''' and, with Calibrated, the calibration values.
    ''' </summary>
    Function Snapshot(ByVal f As Global.JALRADOR.Form1, Optional ByVal Coded As Boolean = True, Optional ByVal Calibrated As Boolean = False) As List(Of String)
        Dim Held As New List(Of String)
        For Each Row As DataGridViewRow In f.DataGridView1.Rows
            For Each Cell As DataGridViewCell In Row.Cells
                If Cell.OwningColumn Is f.Column信道 OrElse Cell.OwningColumn Is f.Column信令 Then Continue For
                Held.Add(If(TypeOf Cell Is DataGridViewComboBoxCell, CType(Cell.OwningColumn, DataGridViewComboBoxColumn).Items.IndexOf(Cell.Value).ToString(), CStr(Cell.Value)))
            Next
        Next
        For Each Row As DataGridViewRow In f.DataGridView2.Rows
            Held.Add(CStr(Row.Cells(0).Value) & "|" & CStr(Row.Cells(1).Value))
        Next
        For Each c In Options(f)
            If TypeOf c Is ComboBox Then Held.Add(c.Name & "=" & CType(c, ComboBox).SelectedIndex)
            If TypeOf c Is CheckBox Then Held.Add(c.Name & "=" & CType(c, CheckBox).Checked)
            If TypeOf c Is TextBox AndAlso Coded Then Held.Add(c.Name & "=" & c.Text)
        Next
        If Calibrated Then Held.AddRange(Calibration(f).Select(Function(c) c.Name & "=" & c.Text))
        Return Held
    End Function
End Module
