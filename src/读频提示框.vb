Public Class 读频提示框

    ''' <summary>
    ''' Reads the radio from the channel table's start address. The button stays disabled while the
    ''' session runs, until Form1.CloseForm enables it, and at once when the port cannot be opened.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Enabled = False
        Form1.RSR232_Start(Asc("R"), C_CHSaveTabAddress \ 256, C_CHSaveTabAddress Mod 256)
        If F_COM_OpenFailed Then Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Closing the box ends a session that is still running at the next tick of Form1.Timer1.
    ''' </summary>
    Private Sub 读频提示框_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        F_UARTExit = True
    End Sub
End Class
