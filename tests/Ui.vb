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
    ''' reads Language.inc). A first start has no Language.inc or 信道表 beside the program yet.
    ''' </summary>
    Function Start(Optional ByVal FirstStart As Boolean = False) As Global.JALRADOR.Form1
        Forms.Form1 = Nothing
        Global.JALRADOR.publicva.Language = "en"
        If FirstStart Then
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
                        Dim Answer = If(Buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.DialogResult = Result), Buttons(0))
                        Answer.PerformClick()
                    ElseIf Shown.Modal AndAlso Not Seen.Contains(Shown) Then
                        Seen.Add(Shown)
                        If OnDialog IsNot Nothing Then OnDialog(Shown)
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
End Module
