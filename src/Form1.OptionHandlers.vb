' Handles the option controls of the main form: a code entry that reveals a hidden group, buttons
' that start read, write and password-change transfers, key filters for code text boxes, a check
' when the frequency band changes, and tone normalising in the channel grid. Each transfer button
' puts its request into module fields of publicva (F_Debugging, UARTCom, UARTNewPassword), commits
' pending grid edits and then opens a modal dialog, so the fields must be set before ShowDialog.
' Tone validation and CTCSSConfig add new tones to both tone combo columns, so either column's
' cells can accept them. A band change is compared against the shared MaxFreq and MinFreq values
' and may clear every channel.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '进入工程
        If Me.TextBox密码.Text = "771081" Then
            ' Message text is picked by Language; a value other than the three listed shows no
            ' message but still changes the group's visibility.
            Select Case Language
                Case "en"
                    Call MsgBox("Congratulations to you, I'm feeling lucky !!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHS"
                    Call MsgBox("恭喜你，手气不错哦!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHT"
                    Call MsgBox("恭喜你，手氣不錯哦!!!", MsgBoxStyle.Exclamation, Type)
            End Select
            Me.GroupBox7.Visible = True
        Else
            Select Case Language
                Case "en"
                    Call MsgBox("Password is incorrect , please re- enter!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHS"
                    Call MsgBox("密码错误，请重输入!!!", MsgBoxStyle.Exclamation, Type)
                Case "zh-CHT"
                    Call MsgBox("密碼錯誤請重輸入!!!", MsgBoxStyle.Exclamation, Type)
            End Select
            Me.GroupBox7.Visible = False
        End If
        ' Cleared on both outcomes, so each attempt starts from an empty box.
        Me.TextBox密码.Text = ""
    End Sub

    Private Sub Button参数读频_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button参数读频.Click

        ' The read and write buttons differ only in the dialog they open: both send command &H80
        ' with F_Debugging on, and these module fields are set before the modal dialog opens.
        F_Debugging = True
        UARTCom = &H80
        ' EndEdit commits any cell still being edited, so the transfer works on the typed values
        ' in both grids and not on the last committed ones.
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        读频提示框.ShowDialog()

    End Sub

    Private Sub Button参数写频_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button参数写频.Click

        F_Debugging = True
        UARTCom = &H80
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        写频提示框.ShowDialog()

    End Sub

    ''' <summary>
    ''' Lets through digits, '#', '*', the letters A to D in either case and Backspace; the three
    ''' handlers below apply the same rule to their own boxes.
    ''' </summary>
    Private Sub TextBoxPTTID码_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPTTID码.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "#" Or e.KeyChar = "*" Or e.KeyChar = "A" Or e.KeyChar = "B" Or e.KeyChar = "C" Or e.KeyChar = "D" _
          Or e.KeyChar = ControlChars.Back Or e.KeyChar = "a" Or e.KeyChar = "b" Or e.KeyChar = "c" Or e.KeyChar = "d" Then
            e.Handled = False
            '能够输入按键了
        Else
            ' Handled = True drops the keystroke, so the character never reaches the box.
            e.Handled = True
            '不能输入按键了
        End If
    End Sub

    Private Sub TextBox遥晕_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox遥晕.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "#" Or e.KeyChar = "*" Or e.KeyChar = "A" Or e.KeyChar = "B" Or e.KeyChar = "C" Or e.KeyChar = "D" _
          Or e.KeyChar = ControlChars.Back Or e.KeyChar = "a" Or e.KeyChar = "b" Or e.KeyChar = "c" Or e.KeyChar = "d" Then
            e.Handled = False
            '能够输入按键了
        Else
            e.Handled = True
            '不能输入按键了
        End If
    End Sub

    Private Sub TextBox遥毙_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox遥毙.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "#" Or e.KeyChar = "*" Or e.KeyChar = "A" Or e.KeyChar = "B" Or e.KeyChar = "C" Or e.KeyChar = "D" _
          Or e.KeyChar = ControlChars.Back Or e.KeyChar = "a" Or e.KeyChar = "b" Or e.KeyChar = "c" Or e.KeyChar = "d" Then
            e.Handled = False
            '能够输入按键了
        Else
            e.Handled = True
            '不能输入按键了
        End If
    End Sub

    Private Sub TextBox激活_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox激活.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "#" Or e.KeyChar = "*" Or e.KeyChar = "A" Or e.KeyChar = "B" Or e.KeyChar = "C" Or e.KeyChar = "D" _
            Or e.KeyChar = ControlChars.Back Or e.KeyChar = "a" Or e.KeyChar = "b" Or e.KeyChar = "c" Or e.KeyChar = "d" Then
            e.Handled = False
            '能够输入按键了
        Else
            e.Handled = True
            '不能输入按键了
        End If
    End Sub

    Private Sub ComboBox机型_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox机型.SelectedIndexChanged
        ' The band is read from fixed positions in the model text and scaled by 100000; for a text
        ' such as "400-470", MinFreq_TEM = 40000000 and MaxFreq_TEM = 47000000.
        Dim MaxFreq_TEM As Integer = ComboBox机型.Text.Substring(4, 3) * 100000
        Dim MinFreq_TEM As Integer = ComboBox机型.Text.Substring(0, 3) * 100000

        ' Picking a model with the same band leaves the range and the channels as they are.
        If MaxFreq_TEM = MaxFreq And MinFreq_TEM = MinFreq Then Exit Sub '如果数值未变，返回

        Dim temp As String
        Select Case Language
            Case "en"
                temp = "Failed to respond, Clr Data!!!"
            Case "zh-CHS"
                temp = "频段不同，清除数据！"
            Case "zh-CHT"
                temp = "频段不同，清除数据！"
        End Select

        ' On No, MaxFreq, MinFreq and the status label keep their old values even though the combo
        ' shows the new model.
        If MsgBox(temp, MsgBoxStyle.YesNo, Type) = MsgBoxResult.Yes Then
            Me.ToolStripStatusLabel频率范围.Text = Me.ComboBox机型.Text
            MaxFreq = MaxFreq_TEM
            MinFreq = MinFreq_TEM
            ' Any exception in the scan is caught and ends it, leaving the new range in place.
            Try
                Dim P1 As Integer
                Dim P2 As Integer

                For P1 = 0 To CHANNELNUMBER - 1
                    ' Empty receive cells are skipped; others use the same scale as the band, e.g.
                    ' 446.00625 becomes 44600625, which is inside 40000000 to 47000000.
                    If "" <> DataGridView1.Item("Column接收频率", P1).Value Then
                        Dim J As Double = DataGridView1.Item("Column接收频率", P1).Value * 100000
                        ' One channel outside the new band is enough: Channel_Nop runs for every
                        ' channel and the scan stops.
                        If MaxFreq < J Or MinFreq > J Then
                            For P2 = 0 To CHANNELNUMBER - 1
                                Channel_Nop(P2)
                            Next P2
                            Exit Sub
                        End If
                    End If
                Next P1
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim iCurrentRowIndex As Integer = DataGridView1.CurrentCell.RowIndex

        ' Only columns 2 and 3, the decode and encode tone cells, are checked.
        If DataGridView1.CurrentCell.ColumnIndex <> 2 And DataGridView1.CurrentCell.ColumnIndex <> 3 Then Exit Sub
        ' Empty text and the first entry of the encode list pass with no change.
        If e.FormattedValue = "" Or Column亚音频编码.Items.IndexOf(e.FormattedValue) = 0 Then Exit Sub

        Dim CTCSSTemp As String
        Dim C_TempValue As Double
        ' DCS form must be five characters starting with "D" and ending in "N" or "I", e.g.
        ' "D023N", and is kept as typed.
        If e.FormattedValue.Substring(0, 1) = "D" Then
            CTCSSTemp = e.FormattedValue

            If CTCSSTemp.Length <> 5 Then

                ' Shapes that fail return without cancelling validation or writing the cell.
                Return
            Else
                If CTCSSTemp.Substring(0, 1) <> "D" Then

                    Return
                Else
                    If CTCSSTemp.Substring(4, 1) = "N" Or CTCSSTemp.Substring(4, 1) = "I" Then

                    Else
                        Return
                    End If
                End If
            End If

        Else

            Try
                ' Non-numeric text fails the conversion and returns.
                C_TempValue = e.FormattedValue

            Catch ex As Exception

                Return

            End Try
            ' Tones below 15 or above 254.1 return without being written.
            If C_TempValue > 254.1 Or C_TempValue < 15 Then
                CTCSSTemp = Column亚音频解码.Items(0)
                Return
            End If

            ' Normalised to one decimal place, e.g. 67 becomes "67.0" and 88.50 becomes "88.5", so
            ' equal tones match the same list entry.
            CTCSSTemp = String.Format("{0:###.0}", C_TempValue)

        End If

        ' A combo column accepts only values already in its Items. A new tone is therefore added
        ' to both columns, so either cell can hold it, and the cell takes the normalised tone.
        If DataGridView1.CurrentCell.ColumnIndex = 2 Then '解码
            If Column亚音频解码.Items.Contains(CTCSSTemp) = False Then
                Column亚音频解码.Items.Add(CTCSSTemp)
                If Column亚音频编码.Items.Contains(CTCSSTemp) = False Then
                    Column亚音频编码.Items.Add(CTCSSTemp)
                End If

            End If
            ' Writes the normalised tone into the cell of the row being edited.
            DataGridView1.Item("Column亚音频解码", iCurrentRowIndex).Value = CTCSSTemp

        End If
        If DataGridView1.CurrentCell.ColumnIndex = 3 Then '编码
            '如果没有添加到组合中，立即添加到组合中
            If Column亚音频编码.Items.Contains(CTCSSTemp) = False Then
                Column亚音频编码.Items.Add(CTCSSTemp)
                If Column亚音频解码.Items.Contains(CTCSSTemp) = False Then
                    Column亚音频解码.Items.Add(CTCSSTemp)
                End If
            End If
            DataGridView1.Item("Column亚音频编码", iCurrentRowIndex).Value = CTCSSTemp
        End If
    End Sub
    ''' <summary>
    ''' Adds a tone string to the decode column's items and, if it was new there, to the encode
    ''' column's items, then returns the same string so a caller can assign it straight to a cell;
    ''' with no As clause the result is typed Object.
    ''' </summary>
    Public Function CTCSSConfig(ByVal temp As String)
        If Column亚音频解码.Items.Contains(temp) = False Then
            Column亚音频解码.Items.Add(temp)
            If Column亚音频编码.Items.Contains(temp) = False Then
                Column亚音频编码.Items.Add(temp)
            End If
        End If
        Return temp
    End Function
    Private Sub Button修改_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button修改.Click

        ' Same flow as the write button, but with command &H82, F_Debugging off and the new
        ' password taken from the text box; an empty box gives an empty UARTNewPassword.
        F_Debugging = False
        UARTCom = &H82
        UARTNewPassword = TextBox写频新密码.Text
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        写频提示框.ShowDialog()
    End Sub

    Private Sub ComboBox侧键1短按_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox侧键1短按.SelectedIndexChanged
        ' Short-press choices 3 and 5 force the matching long-press box back to its first entry.
        If Me.ComboBox侧键1短按.SelectedIndex = 3 Or Me.ComboBox侧键1短按.SelectedIndex = 5 Then
            Me.ComboBox侧键1长按.SelectedIndex = 0
        End If
    End Sub

    Private Sub ComboBox侧键1长按_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox侧键1长按.SelectedIndexChanged
        ' Repeats the check when the long press changes, so while the short press is 3 or 5 the
        ' long press snaps back to index 0; the nested change event then finds index 0 already set
        ' and changes nothing. The side key 2 pair below works the same way.
        If Me.ComboBox侧键1短按.SelectedIndex = 3 Or Me.ComboBox侧键1短按.SelectedIndex = 5 Then
            Me.ComboBox侧键1长按.SelectedIndex = 0
        End If
    End Sub

    Private Sub ComboBox侧键2短按_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox侧键2短按.SelectedIndexChanged
        If Me.ComboBox侧键2短按.SelectedIndex = 3 Or Me.ComboBox侧键2短按.SelectedIndex = 5 Then
            Me.ComboBox侧键2长按.SelectedIndex = 0
        End If
    End Sub

    Private Sub ComboBox侧键2长按_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox侧键2长按.SelectedIndexChanged
        If Me.ComboBox侧键2短按.SelectedIndex = 3 Or Me.ComboBox侧键2短按.SelectedIndex = 5 Then
            Me.ComboBox侧键2长按.SelectedIndex = 0
        End If
    End Sub

    Delegate Sub DelegateForm(ByVal name As String)
End Class
