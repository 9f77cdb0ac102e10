<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox关于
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
    ''' Form1.Language_rs applies the texts and sets LabelProductName to the device type. OKButton
    ''' closes the box.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelProductName = New Label()
        Me.OKButton = New Button()
        Me.SuspendLayout()
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.Location = New Point(12, 20)
        Me.LabelProductName.Name = "LabelProductName"
        Me.OKButton.DialogResult = DialogResult.OK
        Me.OKButton.Location = New Point(177, 60)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New Size(75, 23)
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New Size(264, 95)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.LabelProductName)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox关于"
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LabelProductName As Label
    Friend WithEvents OKButton As Button
End Class
