<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 写频提示框
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Texts come from the form's resources, which Form1.Language_rs applies by control name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar写频 = New ProgressBar()
        Me.Label1 = New Label()
        Me.Button1 = New Button()
        Me.SuspendLayout()
        Me.ProgressBar写频.Location = New Point(12, 12)
        Me.ProgressBar写频.Name = "ProgressBar写频"
        Me.ProgressBar写频.Size = New Size(300, 23)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Button1.Location = New Point(237, 43)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(75, 23)
        Me.ClientSize = New Size(324, 78)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar写频)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "写频提示框"
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ProgressBar写频 As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
End Class
