' Handles the main form's menu, toolbar, serial-port picker, grid cell events and group-box
' drawing, and loads a whole saved setup from a text file that holds one value per line. Toolbar
' buttons forward to the menu items through PerformClick, so each action runs through one handler.
' The read and write menu items only set shared flags and open modal dialogs. The open path hands
' the chosen file to ReadLine_Text, which fills DataGridView1 channel by channel, then the
' settings controls, then the 16 rows of DataGridView2, then the calibration text boxes, in a
' fixed order that the saving side has to match. GetSerialPortNames and the COM menu item keep the
' port list, COM_SelectIndex and SerialPort1.PortName in step.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking any cell in a DataGridView2 row whose Column别名 cell is empty moves the focus to the
    ''' first cell of that row and opens it for editing, so an alias has to be entered before
    ''' anything else in the row.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim Re_Index As Integer
        Re_Index = DataGridView2.CurrentCell.RowIndex

        Try
            ' A cell that was never given a value holds Nothing, so ToString throws here. The
            ' Catch block then does the same as the empty-string case, so an unset alias and an
            ' empty alias behave alike.
            If "" = DataGridView2.Item("Column别名", Re_Index).Value.ToString Then
                DataGridView2.CurrentCell = DataGridView2.Rows(Re_Index).Cells(0)
                DataGridView2.BeginEdit(True)
            End If
        Catch ex As Exception
            DataGridView2.CurrentCell = DataGridView2.Rows(Re_Index).Cells(0)
            DataGridView2.BeginEdit(True)
        End Try
    End Sub

    ''' <summary>
    ''' The row is taken from CurrentCell rather than from e. When an edit ends with an empty alias,
    ''' the row's DTMF code is cleared so that no code is left without an alias.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        Dim Re_Index As Integer
        Dim Cell_Index As Integer
        Dim Cell_VAL As String

        Re_Index = DataGridView2.CurrentCell.RowIndex
        Cell_Index = DataGridView2.CurrentCell.ColumnIndex

        ' Value is an Object and is converted to String implicitly. If it is Nothing, Cell_VAL is
        ' Nothing, and VB string comparison treats Nothing as equal to "", so a never-set alias
        ' also clears the code.
        Cell_VAL = DataGridView2.Item("Column别名", Re_Index).Value
        If "" = Cell_VAL Then
            DataGridView2.Item("ColumnDTMF码", Re_Index).Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Adds the current port names to the menu combo box without clearing it first. Callers that
    ''' refresh the list, such as COMToolStripMenuItem_Click, clear it before calling.
    ''' </summary>
    Public Sub GetSerialPortNames()
        Dim port As String
        For Each port In My.Computer.Ports.SerialPortNames
            COMToolStripMenuItem.ComboBox.Items.Add(port)
        Next
        ' When no serial port is found, "COM1" is added, so the list always has at least one item.
        ' This is why the caller can set SelectedIndex to 0 without a range check.
        If COMToolStripMenuItem.ComboBox.Items.Count < 1 Then
            COMToolStripMenuItem.ComboBox.Items.Add("COM1")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the port list on each click and tries to keep the previous choice selected.
    ''' </summary>
    Private Sub COMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMToolStripMenuItem.Click
        Dim Port_index As Integer
        ' The text is captured before Items.Clear, because it is the only record of the previous
        ' choice once the list has been rebuilt.
        Dim Port_name As String = COMToolStripMenuItem.ComboBox.Text

        COMToolStripMenuItem.ComboBox.Items.Clear()
        GetSerialPortNames()

        ' FindString matches by prefix and ignores case. If the current text is no longer listed,
        ' the first port is selected; otherwise the port is selected where the new list holds it.
        Port_index = COMToolStripMenuItem.ComboBox.FindString(Port_name)
        If -1 = Port_index Then
            COMToolStripMenuItem.ComboBox.SelectedIndex = 0
        Else
            COMToolStripMenuItem.ComboBox.SelectedIndex = Port_index
        End If
        ' SelectedIndex is at least 0 at this point, because the list is never empty after
        ' GetSerialPortNames and an index has just been assigned. The conversion to UInteger
        ' therefore never sees -1.
        COM_SelectIndex = CUInt(COMToolStripMenuItem.ComboBox.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The chosen port is applied to SerialPort1 only when the mouse leaves the menu item, not when
    ''' the selection changes.
    ''' </summary>
    Private Sub COMToolStripMenuItem_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMToolStripMenuItem.MouseLeave
        ' The status label shows the combo box text even when the assignment below falls back to
        ' COM1.
        ToolStripStatusLabel端口.Text = COMToolStripMenuItem.ComboBox.Text
        Try
            ' If the PortName setter rejects the text, the Catch block sets "COM1". The label set
            ' above is not updated to match.
            SerialPort1.PortName = COMToolStripMenuItem.ComboBox.Text
        Catch ex As Exception
            SerialPort1.PortName = "COM1"
        End Try
    End Sub


    ''' <summary>
    ''' Draws the frame itself: the caption text at (6, 0), a top border at y = 7 that is broken
    ''' where the caption sits, and left, bottom and right borders inset so they stay inside the
    ''' client area.
    ''' </summary>
    Private Sub GroupBox侧键2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox侧键2.Paint
        e.Graphics.DrawString(GroupBox侧键2.Text, GroupBox侧键2.Font, Brushes.Black, 6.0F, 0.0F)
        ' Short piece of the top border from x = 1 to x = 8, to the left of the caption.
        e.Graphics.DrawLine(Pens.Black, 1, 7, 8, 7)
        ' The rest of the top border starts at the measured caption width plus 8. For example, a
        ' caption 40 units wide leaves a gap from 8 to 48, and the line then runs from 48 to Width
        ' - 2.
        e.Graphics.DrawLine(Pens.Black, e.Graphics.MeasureString(GroupBox侧键2.Text, GroupBox侧键2.Font).Width + 8.0F, 7.0F, CSng(GroupBox侧键2.Width - 2), 7.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 1, GroupBox侧键2.Height - 2)
        e.Graphics.DrawLine(Pens.Black, 1, GroupBox侧键2.Height - 2, GroupBox侧键2.Width - 2, GroupBox侧键2.Height - 2)
        e.Graphics.DrawLine(Pens.Black, GroupBox侧键2.Width - 2, 7, GroupBox侧键2.Width - 2, GroupBox侧键2.Height - 2)
    End Sub

    ''' <summary>
    ''' Draws the same frame as GroupBox侧键2_Paint, using this box's text, font and size. A change to
    ''' the frame style has to be made in every one of these paint handlers.
    ''' </summary>
    Private Sub GroupBox侧键1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox侧键1.Paint
        e.Graphics.DrawString(GroupBox侧键1.Text, GroupBox侧键1.Font, Brushes.Black, 6.0F, 0.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 8, 7)
        e.Graphics.DrawLine(Pens.Black, e.Graphics.MeasureString(GroupBox侧键1.Text, GroupBox侧键1.Font).Width + 8.0F, 7.0F, CSng(GroupBox侧键1.Width - 2), 7.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 1, GroupBox侧键1.Height - 2)
        e.Graphics.DrawLine(Pens.Black, 1, GroupBox侧键1.Height - 2, GroupBox侧键1.Width - 2, GroupBox侧键1.Height - 2)
        e.Graphics.DrawLine(Pens.Black, GroupBox侧键1.Width - 2, 7, GroupBox侧键1.Width - 2, GroupBox侧键1.Height - 2)
    End Sub

    ''' <summary>
    ''' Same frame drawing as the other group-box paint handlers, for GroupBox侧键.
    ''' </summary>
    Private Sub GroupBox侧键_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox侧键.Paint
        e.Graphics.DrawString(GroupBox侧键.Text, GroupBox侧键.Font, Brushes.Black, 6.0F, 0.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 8, 7)
        e.Graphics.DrawLine(Pens.Black, e.Graphics.MeasureString(GroupBox侧键.Text, GroupBox侧键.Font).Width + 8.0F, 7.0F, CSng(GroupBox侧键.Width - 2), 7.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 1, GroupBox侧键.Height - 2)
        e.Graphics.DrawLine(Pens.Black, 1, GroupBox侧键.Height - 2, GroupBox侧键.Width - 2, GroupBox侧键.Height - 2)
        e.Graphics.DrawLine(Pens.Black, GroupBox侧键.Width - 2, 7, GroupBox侧键.Width - 2, GroupBox侧键.Height - 2)
    End Sub

    ''' <summary>
    ''' Same frame drawing as the other group-box paint handlers, for GroupBoxDTMF.
    ''' </summary>
    Private Sub GroupBoxDTMF_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBoxDTMF.Paint
        e.Graphics.DrawString(GroupBoxDTMF.Text, GroupBoxDTMF.Font, Brushes.Black, 6.0F, 0.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 8, 7)
        e.Graphics.DrawLine(Pens.Black, e.Graphics.MeasureString(GroupBoxDTMF.Text, GroupBoxDTMF.Font).Width + 8.0F, 7.0F, CSng(GroupBoxDTMF.Width - 2), 7.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 1, GroupBoxDTMF.Height - 2)
        e.Graphics.DrawLine(Pens.Black, 1, GroupBoxDTMF.Height - 2, GroupBoxDTMF.Width - 2, GroupBoxDTMF.Height - 2)
        e.Graphics.DrawLine(Pens.Black, GroupBoxDTMF.Width - 2, 7, GroupBoxDTMF.Width - 2, GroupBoxDTMF.Height - 2)
    End Sub

    ''' <summary>
    ''' Same frame drawing as the other group-box paint handlers, for GroupBox1.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        e.Graphics.DrawString(GroupBox1.Text, GroupBox1.Font, Brushes.Black, 6.0F, 0.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 8, 7)
        e.Graphics.DrawLine(Pens.Black, e.Graphics.MeasureString(GroupBox1.Text, GroupBox1.Font).Width + 8.0F, 7.0F, CSng(GroupBox1.Width - 2), 7.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 1, GroupBox1.Height - 2)
        e.Graphics.DrawLine(Pens.Black, 1, GroupBox1.Height - 2, GroupBox1.Width - 2, GroupBox1.Height - 2)
        e.Graphics.DrawLine(Pens.Black, GroupBox1.Width - 2, 7, GroupBox1.Width - 2, GroupBox1.Height - 2)
    End Sub

    ''' <summary>
    ''' Same frame drawing as the other group-box paint handlers, for GroupBox2.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        e.Graphics.DrawString(GroupBox2.Text, GroupBox2.Font, Brushes.Black, 6.0F, 0.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 8, 7)
        e.Graphics.DrawLine(Pens.Black, e.Graphics.MeasureString(GroupBox2.Text, GroupBox2.Font).Width + 8.0F, 7.0F, CSng(GroupBox2.Width - 2), 7.0F)
        e.Graphics.DrawLine(Pens.Black, 1, 7, 1, GroupBox2.Height - 2)
        e.Graphics.DrawLine(Pens.Black, 1, GroupBox2.Height - 2, GroupBox2.Width - 2, GroupBox2.Height - 2)
        e.Graphics.DrawLine(Pens.Black, GroupBox2.Width - 2, 7, GroupBox2.Width - 2, GroupBox2.Height - 2)
    End Sub

    Private Sub GroupBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Writes a 1-based row number into the row header after each row is painted. Row 0 shows "1".
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Dim LinBrush As System.Drawing.Brush

        LinBrush = New System.Drawing.SolidBrush(Me.DataGridView1.RowHeadersDefaultCellStyle.ForeColor)
        ' The text is placed 10 units right of and 5 units below the row's top-left corner, which
        ' puts it inside the row header area.
        e.Graphics.DrawString((e.RowIndex + 1).ToString(), Me.DataGridView1.DefaultCellStyle.Font, LinBrush, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 5)
        ' A new brush is created on every row paint, so it is disposed here to avoid leaking a GDI
        ' object per painted row.
        LinBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Same numbering as DataGridView1_RowPostPaint, using DataGridView2's header colour and font.
    ''' </summary>
    Private Sub DataGridView2_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView2.RowPostPaint
        Dim LinBrush As System.Drawing.Brush

        LinBrush = New System.Drawing.SolidBrush(Me.DataGridView2.RowHeadersDefaultCellStyle.ForeColor)
        e.Graphics.DrawString((e.RowIndex + 1).ToString(), Me.DataGridView2.DefaultCellStyle.Font, LinBrush, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 5)
        LinBrush.Dispose()
    End Sub


    ''' <summary>
    ''' Sets the shared flags F_Debugging and UARTCom, then opens the read dialog modally. The
    ''' handler returns only after the dialog closes.
    ''' </summary>
    Private Sub 读频RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 读频RToolStripMenuItem.Click
        F_Debugging = False
        UARTCom = 128
        ' EndEdit commits any cell that is still being edited in either grid, so the dialog works
        ' with committed values.
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        读频提示框.ShowDialog()
    End Sub

    Private Sub 关于TCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于TCToolStripMenuItem.Click
        AboutBox关于.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same preparation as the read handler, then opens the write dialog. Both grids are committed
    ''' first so that an edit still in progress is included.
    ''' </summary>
    Private Sub 写频WToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 写频WToolStripMenuItem.Click
        F_Debugging = False
        UARTCom = 128
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        写频提示框.ShowDialog()
    End Sub

    ''' <summary>
    ''' Resets the radio options and then every channel from 0 to CHANNELNUMBER - 1.
    ''' </summary>
    Private Sub 新建NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建NToolStripMenuItem.Click
        ' Pending edits are committed before the reset runs, so an open editor cannot write its
        ' value back after the reset.
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        Type_Option_Reset()
        Dim ii As Integer
        ' Each channel index from 0 to CHANNELNUMBER - 1 is passed to Channel_Nop.
        For ii = 0 To CHANNELNUMBER - 1
            Channel_Nop(ii)
        Next ii
    End Sub

    ''' <summary>
    ''' Lets the user pick a .dac file and loads it through ReadLine_Text. Only DataGridView1 is
    ''' committed before loading.
    ''' </summary>
    Private Sub 打开OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开OToolStripMenuItem.Click
        DataGridView1.EndEdit()
        ' FileName is cleared first, so the dialog does not offer the previously chosen file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "f_save files (*.dac)|*.dac"
        Try
            ' The last save path is used as the starting location. If the assignment throws, the
            ' dialog starts at C:\.
            OpenFileDialog1.InitialDirectory = SaveFileDialog1.FileName
        Catch ex As Exception
            OpenFileDialog1.InitialDirectory = "C:\"
        End Try
        OpenFileDialog1.RestoreDirectory = True
        SaveFileDialog1.CreatePrompt = True
        SaveFileDialog1.OverwritePrompt = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The dialog returns a full path, so it never equals the literal names "信道表" or
            ' "Language" that ReadLine_Text checks first. The load always takes that method's
            ' general file branch.
            ReadLine_Text(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a .dac file name and passes it to WriteLine_Text. A saved file can only
    ''' be reopened if WriteLine_Text writes its lines in the exact order that ReadLine_Text reads
    ''' them.
    ''' </summary>
    Private Sub 保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存SToolStripMenuItem.Click
        DataGridView1.EndEdit()
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "保存"

        SaveFileDialog1.Filter = "f_save files (*.dac)|*.dac"
        Try
            ' The last opened path is used as the starting location, mirroring the open handler.
            ' If the assignment throws, the dialog starts at C:\.
            SaveFileDialog1.InitialDirectory = OpenFileDialog1.FileName
        Catch ex As Exception
            SaveFileDialog1.InitialDirectory = "C:\"
        End Try
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.CreatePrompt = True
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Runs only when the user confirms the dialog. Cancelling writes nothing.
            WriteLine_Text(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub 退出XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出XToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each toolbar button calls PerformClick on a menu item, so the toolbar and the menu run the
    ''' same handler and stay consistent.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        新建NToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        打开OToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        保存SToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        写频WToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        读频RToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Loads values line by line into the grids and controls. File_Name chooses the source: "信道表"
    ''' reads that file from the startup folder, "Language" reads only the language setting, and any
    ''' other value is opened as a path.
    ''' </summary>
    Public Sub ReadLine_Text(ByVal File_Name As String)
        Dim File_Chnum As Integer = 0
        ' Channel_Empty is declared once for the whole method but is set again on every pass of
        ' the channel loops.
        Dim Channel_Empty As Boolean = False

        Dim V_String As String
        Dim V_String_1 As String

        ' Equality with the literal name selects the bundled table. A path that merely ends with
        ' that name still goes to the general branch.
        If "信道表" = File_Name Then
            ' The file is read top to bottom with one ReadLine per value. Values are written
            ' straight into the controls with no staging, so if a read fails partway, the rows and
            ' controls already filled keep their new values.
            Using ObjStream As StreamReader = File.OpenText(Application.StartupPath + "\信道表")

                ' Each channel always takes ten lines whichever way they are read: receive frequency,
                ' transmit frequency, and eight option lines. With CHANNELNUMBER channels, the
                ' settings start at line CHANNELNUMBER × 10 + 1.
                For File_Chnum = 0 To CHANNELNUMBER - 1
                    DataGridView1("Column接收频率", File_Chnum).Value = ObjStream.ReadLine()
                    DataGridView1("Column发射频率", File_Chnum).Value = ObjStream.ReadLine()

                    ' Channel_Empty is True only when both frequencies of this channel are empty. It
                    ' is worked out again for every channel.
                    V_String = DataGridView1("Column接收频率", File_Chnum).Value
                    ' At end of file ReadLine returns Nothing, and VB compares Nothing equal to
                    ' "". Channels past the end of a short file are therefore treated as empty.
                    If "" = V_String Then
                        V_String = DataGridView1("Column发射频率", File_Chnum).Value
                        If "" = V_String Then
                            Channel_Empty = True
                        Else
                            Channel_Empty = False
                        End If

                    Else
                        Channel_Empty = False
                    End If

                    ' For an empty channel, the eight option lines are copied into the cells as
                    ' raw text with no conversion. Whatever the file holds for them is shown
                    ' unchanged.
                    If Channel_Empty = True Then
                        DataGridView1("Column亚音频解码", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column亚音频编码", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column静噪模式", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column繁忙禁发", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("ColumnDTMF", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column宽窄带", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column发射功率", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column扫描添加", File_Chnum).Value = ObjStream.ReadLine()
                    Else
                        ' For a used channel, the tone lines are decoded. The text "OFF", "关" or
                        ' "關" selects the first item of the column's list, and any other text is
                        ' passed to CTCSSConfig, whose result is stored in the cell.
                        V_String_1 = ObjStream.ReadLine()
                        If "OFF" = V_String_1 Or "关" = V_String_1 Or "關" = V_String_1 Then
                            DataGridView1("Column亚音频解码", File_Chnum).Value = Column亚音频解码.Items(0)
                        Else
                            DataGridView1("Column亚音频解码", File_Chnum).Value = CTCSSConfig(V_String_1)
                        End If


                        V_String_1 = ObjStream.ReadLine()
                        If "OFF" = V_String_1 Or "关" = V_String_1 Or "關" = V_String_1 Then
                            DataGridView1("Column亚音频编码", File_Chnum).Value = Column亚音频编码.Items(0)
                        Else
                            DataGridView1("Column亚音频编码", File_Chnum).Value = CTCSSConfig(V_String_1)
                        End If

                        ' The remaining six option lines are item indexes. CInt throws on
                        ' non-numeric text, and Items.Item throws when the index is outside the
                        ' column's list. This method catches neither, so the exception reaches the
                        ' caller.
                        DataGridView1("Column静噪模式", File_Chnum).Value = Column静噪模式.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column繁忙禁发", File_Chnum).Value = Column繁忙禁发.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("ColumnDTMF", File_Chnum).Value = ColumnDTMF.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column宽窄带", File_Chnum).Value = Column宽窄带.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column发射功率", File_Chnum).Value = Column发射功率.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column扫描添加", File_Chnum).Value = Column扫描添加.Items.Item(CInt(ObjStream.ReadLine))
                    End If
                Next File_Chnum

                ' The settings block follows the channels. With N channels, this line is N × 10 +
                ' 1, and the whole block is 43 lines, ending with the serial number line.
                ToolStripStatusLabel最后编程日期.Text = ObjStream.ReadLine()
                ' Setting SelectedIndex outside -1 to Count - 1 throws, so each index in the file
                ' must fit the current item list of its combo box.
                ComboBox超时禁发.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox扫描恢复.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox优先信道.SelectedIndex = CInt(ObjStream.ReadLine())
                ' CBool accepts "True" or "False" in any case, and also numeric text, where any
                ' nonzero value gives True.
                CheckBox按键音.Checked = CBool(ObjStream.ReadLine())
                CheckBox省电.Checked = CBool(ObjStream.ReadLine())
                ComboBox静噪等级.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox声控开关.Checked = CBool(ObjStream.ReadLine())
                ComboBox声控增益.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox声控延时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox信道播报.Checked = CBool(ObjStream.ReadLine())
                CheckBox自动联系.Checked = CBool(ObjStream.ReadLine())
                ComboBox尾音消除.SelectedIndex = CInt(ObjStream.ReadLine())

                ComboBox语音报号.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox紧急呼叫开关.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox自动联系身份.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox拒绝紧急报警.Checked = CBool(ObjStream.ReadLine())
                ComboBox侧键1短按.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox侧键1长按.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox侧键2短按.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox侧键2长按.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox开机提示音.Checked = CBool(ObjStream.ReadLine())
                CheckBox1750.Checked = CBool(ObjStream.ReadLine())
                ComboBox1750信令.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox耳语.Checked = CBool(ObjStream.ReadLine())
                ComboBox主机发码间隔.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox从机超时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox从机报警间隔.SelectedIndex = CInt(ObjStream.ReadLine())

                ' Text lines read into status labels sit between the index lines, so the order of
                ' these lines matters as much as their values.
                ToolStripStatusLabel频率范围.Text = ObjStream.ReadLine()

                ComboBox机型.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox侧音.Checked = CBool(ObjStream.ReadLine())
                ComboBox双音码延时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox双音码静音时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox首位码延时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox预载波时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox特殊码延时.SelectedIndex = CInt(ObjStream.ReadLine())

                ComboBoxPTTID.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox组码.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox自动复位时间.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox发送ANI.Checked = CBool(ObjStream.ReadLine())
                ComboBoxDTMF工作状态.SelectedIndex = CInt(ObjStream.ReadLine())

                ' The version and serial number are read as plain text into the status bar. They
                ' are the last two lines of the settings block, at N × 10 + 42 and N × 10 + 43.
                ToolStripStatusLabel版本.Text = ObjStream.ReadLine()
                ToolStripStatusLabel序列号.Text = ObjStream.ReadLine()

                ' The DTMF table has exactly 16 rows, read as alias then code, which is 32 lines. This
                ' count does not depend on CHANNELNUMBER.
                For File_Chnum = 0 To 15
                    ' The DTMF rows occupy lines N × 10 + 44 to N × 10 + 75, alias then code for
                    ' each row. DataGridView2 must have at least 16 rows.
                    DataGridView2("Column别名", File_Chnum).Value = ObjStream.ReadLine()
                    DataGridView2("ColumnDTMF码", File_Chnum).Value = ObjStream.ReadLine()

                Next File_Chnum

                TextBox低频率.Text = ObjStream.ReadLine()
                TextBox低频率高功率.Text = ObjStream.ReadLine()
                TextBox低频率中功率.Text = ObjStream.ReadLine()
                TextBox低频率低功率.Text = ObjStream.ReadLine()
                TextBox13.Text = ObjStream.ReadLine()
                TextBox中频率.Text = ObjStream.ReadLine()
                TextBox中频率高功率.Text = ObjStream.ReadLine()
                TextBox中频率中功率.Text = ObjStream.ReadLine()
                TextBox中频率低功率.Text = ObjStream.ReadLine()
                TextBox12.Text = ObjStream.ReadLine()
                TextBox高频率.Text = ObjStream.ReadLine()
                TextBox高频率高功率.Text = ObjStream.ReadLine()
                TextBox高频率中功率.Text = ObjStream.ReadLine()
                TextBox高频率低功率.Text = ObjStream.ReadLine()
                TextBox11.Text = ObjStream.ReadLine()
                TextBox4.Text = ObjStream.ReadLine()
                TextBox3.Text = ObjStream.ReadLine()
                TextBox2.Text = ObjStream.ReadLine()
                TextBox1.Text = ObjStream.ReadLine()
                TextBox10.Text = ObjStream.ReadLine()
                TextBox5.Text = ObjStream.ReadLine()
                TextBox8.Text = ObjStream.ReadLine()
                TextBox7.Text = ObjStream.ReadLine()
                TextBox6.Text = ObjStream.ReadLine()
                TextBox9.Text = ObjStream.ReadLine()
                TextBox调试静噪等级1级.Text = ObjStream.ReadLine()
                TextBox调试静噪等级9级.Text = ObjStream.ReadLine()
                TextBox调试VOX等级1级.Text = ObjStream.ReadLine()
                TextBox调试VOX等级9级.Text = ObjStream.ReadLine()
                TextBox待机低压.Text = ObjStream.ReadLine()
                TextBox待机1级.Text = ObjStream.ReadLine()
                TextBox待机2级.Text = ObjStream.ReadLine()
                TextBox发射低压.Text = ObjStream.ReadLine()
                TextBox发射1级.Text = ObjStream.ReadLine()
                TextBox发射2级.Text = ObjStream.ReadLine()
                TextBox发射最高电压.Text = ObjStream.ReadLine()
                TextBox宽频偏.Text = ObjStream.ReadLine()
                TextBox宽4095MHZ频偏.Text = ObjStream.ReadLine()
                TextBox宽4550MHZ频偏.Text = ObjStream.ReadLine()
                TextBox窄频偏.Text = ObjStream.ReadLine()
                TextBox窄4095MHZ频偏.Text = ObjStream.ReadLine()
                TextBox窄4550MHZ频偏.Text = ObjStream.ReadLine()
                TextBox宽DTMF幅度.Text = ObjStream.ReadLine()
                TextBox窄DTMF幅度.Text = ObjStream.ReadLine()
                TextBox宽1750幅度.Text = ObjStream.ReadLine()
                TextBox窄1750幅度.Text = ObjStream.ReadLine()
                TextBox宽CTC频偏.Text = ObjStream.ReadLine()
                TextBox窄CTC频偏.Text = ObjStream.ReadLine()
                TextBox宽DCS频偏.Text = ObjStream.ReadLine()
                TextBox窄DCS频偏.Text = ObjStream.ReadLine()
                ' This is the last value read. Any lines after it in the file are ignored.
                TextBox晶体偏差.Text = ObjStream.ReadLine()
                ' The stream is closed at End Using, also when a read above throws.
            End Using

        ElseIf "Language" = File_Name Then
            ' Language.inc is read for its second line only. The first line is read into V_String
            ' and not used.
            Dim ObjStream As StreamReader
            ObjStream = File.OpenText(Application.StartupPath + "\Language.inc")
            V_String = ObjStream.ReadLine()
            ' Language is a form-level value that is set here and read elsewhere in the program.
            Language = ObjStream.ReadLine()
            ObjStream.Close()
            Return

        Else
            ' Any other File_Name is treated as a path. This branch reads exactly the same layout
            ' as the "信道表" branch, so a change to the format has to be made in both branches and
            ' in WriteLine_Text.
            Using ObjStream As StreamReader = New StreamReader(File_Name)
                For File_Chnum = 0 To CHANNELNUMBER - 1

                    DataGridView1("Column接收频率", File_Chnum).Value = ObjStream.ReadLine()
                    DataGridView1("Column发射频率", File_Chnum).Value = ObjStream.ReadLine()

                    ' Same emptiness test as the "信道表" branch: a channel is empty only when both
                    ' its frequency cells compare equal to "".
                    V_String = DataGridView1("Column接收频率", File_Chnum).Value
                    If "" = V_String Then
                        V_String = DataGridView1("Column发射频率", File_Chnum).Value
                        If "" = V_String Then
                            Channel_Empty = True
                        Else
                            Channel_Empty = False
                        End If

                    Else
                        Channel_Empty = False
                    End If

                    ' Empty channels copy the eight option lines as raw text, as in the "信道表"
                    ' branch.
                    If Channel_Empty = True Then
                        DataGridView1("Column亚音频解码", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column亚音频编码", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column静噪模式", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column繁忙禁发", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("ColumnDTMF", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column宽窄带", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column发射功率", File_Chnum).Value = ObjStream.ReadLine()
                        DataGridView1("Column扫描添加", File_Chnum).Value = ObjStream.ReadLine()
                    Else

                        ' The tone lines are decoded with the same OFF, 关 and 關 rule, and any
                        ' other text goes to CTCSSConfig.
                        V_String_1 = ObjStream.ReadLine()
                        If "OFF" = V_String_1 Or "关" = V_String_1 Or "關" = V_String_1 Then
                            DataGridView1("Column亚音频解码", File_Chnum).Value = Column亚音频解码.Items(0)
                        Else
                            DataGridView1("Column亚音频解码", File_Chnum).Value = CTCSSConfig(V_String_1)
                        End If


                        V_String_1 = ObjStream.ReadLine()
                        If "OFF" = V_String_1 Or "关" = V_String_1 Or "關" = V_String_1 Then
                            DataGridView1("Column亚音频编码", File_Chnum).Value = Column亚音频编码.Items(0)
                        Else
                            DataGridView1("Column亚音频编码", File_Chnum).Value = CTCSSConfig(V_String_1)
                        End If

                        ' Index lines must be whole numbers within each column's item list,
                        ' otherwise the exception propagates out of the Using block.
                        DataGridView1("Column静噪模式", File_Chnum).Value = Column静噪模式.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column繁忙禁发", File_Chnum).Value = Column繁忙禁发.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("ColumnDTMF", File_Chnum).Value = ColumnDTMF.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column宽窄带", File_Chnum).Value = Column宽窄带.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column发射功率", File_Chnum).Value = Column发射功率.Items.Item(CInt(ObjStream.ReadLine))
                        DataGridView1("Column扫描添加", File_Chnum).Value = Column扫描添加.Items.Item(CInt(ObjStream.ReadLine))

                    End If

                Next File_Chnum

                ' This begins the 43-line settings block, in the same order as in the "信道表"
                ' branch.
                ToolStripStatusLabel最后编程日期.Text = ObjStream.ReadLine()

                ComboBox超时禁发.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox扫描恢复.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox优先信道.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox按键音.Checked = CBool(ObjStream.ReadLine())
                CheckBox省电.Checked = CBool(ObjStream.ReadLine())
                ComboBox静噪等级.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox声控开关.Checked = CBool(ObjStream.ReadLine())
                ComboBox声控增益.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox声控延时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox信道播报.Checked = CBool(ObjStream.ReadLine())
                CheckBox自动联系.Checked = CBool(ObjStream.ReadLine())
                ComboBox尾音消除.SelectedIndex = CInt(ObjStream.ReadLine())

                ComboBox语音报号.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox紧急呼叫开关.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox自动联系身份.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox拒绝紧急报警.Checked = CBool(ObjStream.ReadLine())
                ComboBox侧键1短按.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox侧键1长按.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox侧键2短按.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox侧键2长按.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox开机提示音.Checked = CBool(ObjStream.ReadLine())
                CheckBox1750.Checked = CBool(ObjStream.ReadLine())
                ComboBox1750信令.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox耳语.Checked = CBool(ObjStream.ReadLine())
                ComboBox主机发码间隔.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox从机超时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox从机报警间隔.SelectedIndex = CInt(ObjStream.ReadLine())

                ToolStripStatusLabel频率范围.Text = ObjStream.ReadLine()

                ComboBox机型.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox侧音.Checked = CBool(ObjStream.ReadLine())
                ComboBox双音码延时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox双音码静音时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox首位码延时时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox预载波时间.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox特殊码延时.SelectedIndex = CInt(ObjStream.ReadLine())

                ComboBoxPTTID.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox组码.SelectedIndex = CInt(ObjStream.ReadLine())
                ComboBox自动复位时间.SelectedIndex = CInt(ObjStream.ReadLine())
                CheckBox发送ANI.Checked = CBool(ObjStream.ReadLine())
                ComboBoxDTMF工作状态.SelectedIndex = CInt(ObjStream.ReadLine())

                ToolStripStatusLabel版本.Text = ObjStream.ReadLine()
                ToolStripStatusLabel序列号.Text = ObjStream.ReadLine()

                ' The DTMF table is always 16 rows here as well, regardless of CHANNELNUMBER.
                For File_Chnum = 0 To 15
                    DataGridView2("Column别名", File_Chnum).Value = ObjStream.ReadLine()
                    DataGridView2("ColumnDTMF码", File_Chnum).Value = ObjStream.ReadLine()

                Next File_Chnum

                ' The calibration text boxes are filled as plain text in the same 51-line order,
                ' with no parsing or range checks.
                TextBox低频率.Text = ObjStream.ReadLine()
                TextBox低频率高功率.Text = ObjStream.ReadLine()
                TextBox低频率中功率.Text = ObjStream.ReadLine()
                TextBox低频率低功率.Text = ObjStream.ReadLine()
                TextBox13.Text = ObjStream.ReadLine()
                TextBox中频率.Text = ObjStream.ReadLine()
                TextBox中频率高功率.Text = ObjStream.ReadLine()
                TextBox中频率中功率.Text = ObjStream.ReadLine()
                TextBox中频率低功率.Text = ObjStream.ReadLine()
                TextBox12.Text = ObjStream.ReadLine()
                TextBox高频率.Text = ObjStream.ReadLine()
                TextBox高频率高功率.Text = ObjStream.ReadLine()
                TextBox高频率中功率.Text = ObjStream.ReadLine()
                TextBox高频率低功率.Text = ObjStream.ReadLine()
                TextBox11.Text = ObjStream.ReadLine()
                TextBox4.Text = ObjStream.ReadLine()
                TextBox3.Text = ObjStream.ReadLine()
                TextBox2.Text = ObjStream.ReadLine()
                TextBox1.Text = ObjStream.ReadLine()
                TextBox10.Text = ObjStream.ReadLine()
                TextBox5.Text = ObjStream.ReadLine()
                TextBox8.Text = ObjStream.ReadLine()
                TextBox7.Text = ObjStream.ReadLine()
                TextBox6.Text = ObjStream.ReadLine()
                TextBox9.Text = ObjStream.ReadLine()
                TextBox调试静噪等级1级.Text = ObjStream.ReadLine()
                TextBox调试静噪等级9级.Text = ObjStream.ReadLine()
                TextBox调试VOX等级1级.Text = ObjStream.ReadLine()
                TextBox调试VOX等级9级.Text = ObjStream.ReadLine()
                TextBox待机低压.Text = ObjStream.ReadLine()
                TextBox待机1级.Text = ObjStream.ReadLine()
                TextBox待机2级.Text = ObjStream.ReadLine()
                TextBox发射低压.Text = ObjStream.ReadLine()
                TextBox发射1级.Text = ObjStream.ReadLine()
                TextBox发射2级.Text = ObjStream.ReadLine()
                TextBox发射最高电压.Text = ObjStream.ReadLine()
                TextBox宽频偏.Text = ObjStream.ReadLine()
                TextBox宽4095MHZ频偏.Text = ObjStream.ReadLine()
                TextBox宽4550MHZ频偏.Text = ObjStream.ReadLine()
                TextBox窄频偏.Text = ObjStream.ReadLine()
                TextBox窄4095MHZ频偏.Text = ObjStream.ReadLine()
                TextBox窄4550MHZ频偏.Text = ObjStream.ReadLine()
                TextBox宽DTMF幅度.Text = ObjStream.ReadLine()
                TextBox窄DTMF幅度.Text = ObjStream.ReadLine()
                TextBox宽1750幅度.Text = ObjStream.ReadLine()
                TextBox窄1750幅度.Text = ObjStream.ReadLine()
                TextBox宽CTC频偏.Text = ObjStream.ReadLine()
                TextBox窄CTC频偏.Text = ObjStream.ReadLine()
                TextBox宽DCS频偏.Text = ObjStream.ReadLine()
                TextBox窄DCS频偏.Text = ObjStream.ReadLine()
                TextBox晶体偏差.Text = ObjStream.ReadLine()

            End Using
        End If

    End Sub
End Class
