''' <summary>
''' Reading and writing the radio through the dialogs, with the radio stand-in at the cable's far end.
''' </summary>
Public Class LinkTests

    ''' <summary>
    ''' A filled window is written to the radio, and the radio process is restarted on the same
    ''' memory file so that only its kept memory carries over. A fresh window then reads it back,
    ''' and Snapshot compares channels, options, DTMF entries and codes, but not calibration.
    ''' </summary>
    <Fact>
    Public Sub AWindowWrittenToTheRadioReadsBackIntoAFreshWindow()
        Using Radio As New Radio()
            Dim f = Start()
            Fill(f)
            Dim Written = Snapshot(f)
            ' UsePort types the port name and raises the item's mouse-leave, which is what applies
            ' it to the window's serial port.
            UsePort(f, Radio.Port)
            ' Transfer presses the dialog's start button; an empty list means the write showed no
            ' message box.
            Assert.Empty(Transfer(Sub() f.写频WToolStripMenuItem.PerformClick()))
            Radio.Restart()
            Dim g = Start()
            UsePort(g, Radio.Port)
            ' The read goes through the toolbar button here, while the other tests read through
            ' the menu item.
            Assert.Empty(Transfer(Sub() g.ToolStripButton5.PerformClick()))
            Assert.Equal(Written, Snapshot(g))
            Assert.Equal("STANDIN V1.0", g.ToolStripStatusLabel版本.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Both windows open the engineering group first, since the calibration buttons and boxes
    ''' belong to it; only the calibration box texts are compared.
    ''' </summary>
    <Fact>
    Public Sub TheEngineeringButtonsWriteAndReadTheCalibrationBlock()
        Using Radio As New Radio()
            Dim f = Engineering(Radio.Port)
            Fill(f)
            ' ToList takes the texts before the write runs, so a write that changed the boxes
            ' would show in the comparison instead of being read lazily afterwards.
            Dim Written = Calibration(f).Select(Function(b) b.Text).ToList()
            Assert.Empty(Transfer(Sub() f.Button参数写频.PerformClick()))
            Dim g = Engineering(Radio.Port)
            Assert.Empty(Transfer(Sub() g.Button参数读频.PerformClick()))
            Assert.Equal(Written, Calibration(g).Select(Function(b) b.Text).ToList())
        End Using
    End Sub

    ''' <summary>
    ''' After Button修改 stores 2580 as the new password, a read that types 2580 succeeds, and a read
    ''' with an empty password field fails with the interruption message.
    ''' </summary>
    <Fact>
    Public Sub AChangedPasswordReadsAndTheOldOneIsRefused()
        Using Radio As New Radio()
            Dim f = Start()
            UsePort(f, Radio.Port)
            f.TabControl嵌入信息.SelectedTab = f.TabPage3
            f.TextBox写频新密码.Text = "2580"
            Assert.Empty(Transfer(Sub() f.Button修改.PerformClick()))
            f.TextBox写频密码.Text = "2580"
            Assert.Empty(Transfer(Sub() f.读频RToolStripMenuItem.PerformClick()))
            Assert.Equal("STANDIN V1.0", f.ToolStripStatusLabel版本.Text)
            ' The label is cleared so that the last assertion proves the refused read set no
            ' version.
            f.ToolStripStatusLabel版本.Text = ""
            f.TextBox写频密码.Text = ""
            Assert.Equal({"Transmission interruption, please check connections and try again!!!"}, Transfer(Sub() f.读频RToolStripMenuItem.PerformClick()))
            Assert.Equal("", f.ToolStripStatusLabel版本.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AWriteStopsAtAValueThatDoesNotFitItsByteAndAtAPortThatCannotBeOpened()
        Dim Usable As Boolean
        ' The dialog's Button1 is clicked, its Enabled state is recorded once the click returns,
        ' and the test then closes the dialog; Usable True means the button can be pressed again
        ' after the failure.
        Dim Write = Function(Job As Action) Answering(Job, OnDialog:=
                        Sub(d)
                            Dim Start As Button = d.Controls("Button1")
                            Start.PerformClick()
                            Usable = Start.Enabled
                            d.Close()
                        End Sub)
        Dim f = Start()
        UsePort(f, "/tmp/jalrador-no-such-port")
        ' 256 is one past 255, the largest value a byte holds.
        f.ComboBox主机发码间隔.Text = "256"
        ' The format message comes first, so the value check runs before the missing port is
        ' opened.
        Assert.Equal({"Input data format is wrong"}, Write(Sub() f.写频WToolStripMenuItem.PerformClick()))
        Assert.True(Usable)
        ' The calibration boxes are still empty, which only the engineering write sends.
        f.ComboBox主机发码间隔.Text = f.ComboBox主机发码间隔.Items(0)
        ' Reset so that this assertion cannot pass on the value left by the first write.
        Usable = False
        Assert.Equal({"Can not open serial port, check whether the port is occupied by other programs!!!"}, Write(Sub() f.写频WToolStripMenuItem.PerformClick()))
        Assert.True(Usable)
        ' Here it is the empty calibration boxes, which only this write sends, that stop it with
        ' the format message before the port.
        Dim g = Engineering("/tmp/jalrador-no-such-port")
        Assert.Equal({"Input data format is wrong"}, Write(Sub() g.Button参数写频.PerformClick()))
    End Sub

    <Fact>
    Public Sub AReadThatTheWindowCannotShowSaysSo()
        Using Radio As New Radio()
            Dim f = Start()
            UsePort(f, Radio.Port)
            Assert.Empty(Transfer(Sub() f.写频WToolStripMenuItem.PerformClick()))
            ' 扫描恢复 is stored as its list index.
            Radio.Poke(&H4138, 200)
            Assert.Equal({"Input data format is wrong"}, Transfer(Sub() f.读频RToolStripMenuItem.PerformClick()))
        End Using
    End Sub

    ''' <summary>
    ''' The silent radio's cable opens but nothing answers. After the read times out there, the
    ''' session moves on through the listed ports, skips the path that cannot be opened, and
    ''' finishes on the real radio, whose port the status bar then shows.
    ''' </summary>
    <Fact>
    Public Sub ATimedOutSessionSkipsAListedPortThatCannotBeOpenedOnItsWayToTheRadio()
        Using Silent As New Radio(Silent:=True), Radio As New Radio()
            Dim f = Start()
            Dim Box = f.COMToolStripMenuItem.ComboBox
            Box.Items.Clear()
            Box.Items.AddRange({Silent.Port, "/tmp/jalrador-no-such-port", Radio.Port})
            UsePort(f, Silent.Port)
            Assert.Empty(Transfer(Sub() f.读频RToolStripMenuItem.PerformClick()))
            Assert.Equal("STANDIN V1.0", f.ToolStripStatusLabel版本.Text)
            Assert.Equal(Radio.Port, f.ToolStripStatusLabel端口.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Clicking the port item lists the ports again, and a vanished entry that was chosen leaves
    ''' index 0 chosen.
    ''' </summary>
    <Fact>
    Public Sub ThePortBoxListsThePortsAgainAndAppliesTheTypedOne()
        Dim f = Start()
        Dim Box = f.COMToolStripMenuItem.ComboBox
        Box.Items.Add("GONE")
        Box.SelectedIndex = Box.Items.Count - 1
        f.COMToolStripMenuItem.PerformClick()
        ' Cast is needed because Items holds Objects.
        Assert.DoesNotContain("GONE", Box.Items.Cast(Of String))
        Assert.Equal(0, Box.SelectedIndex)
        ' A port that went before the chosen one leaves the chosen one chosen.
        Dim Chosen = Box.Text
        Box.Items.Insert(0, "GONE")
        Box.SelectedIndex = 1
        f.COMToolStripMenuItem.PerformClick()
        Assert.Equal(Chosen, Box.Text)
        ' A typed name is applied even though no such port is listed.
        UsePort(f, "/tmp/jalrador-typed")
        Assert.Equal("/tmp/jalrador-typed", f.SerialPort1.PortName)
        Assert.Equal("/tmp/jalrador-typed", f.ToolStripStatusLabel端口.Text)
    End Sub

    ''' <summary>
    ''' A window on the given port with the engineering group opened by its password.
    ''' </summary>
    Private Shared Function Engineering(ByVal Port As String) As Global.JALRADOR.Form1
        Dim f = Start()
        UsePort(f, Port)
        f.TabControl嵌入信息.SelectedTab = f.TabPage4
        f.TextBox密码.Text = "771081"
        ' Answering clicks OK on the message that the correct password shows.
        Answering(Sub() f.Button1.PerformClick())
        Return f
    End Function
End Class
