Partial Class GetInput
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Lab_Message = New System.Windows.Forms.Label
        Me.Txt_Input = New System.Windows.Forms.TextBox
        Me.But_OK = New System.Windows.Forms.Button
        Me.But_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Lab_Message
        '
        Me.Lab_Message.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Message.Location = New System.Drawing.Point(12, 12)
        Me.Lab_Message.Name = "Lab_Message"
        Me.Lab_Message.Size = New System.Drawing.Size(296, 29)
        Me.Lab_Message.TabIndex = 0
        '
        'Txt_Input
        '
        Me.Txt_Input.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Input.Location = New System.Drawing.Point(12, 48)
        Me.Txt_Input.Name = "Txt_Input"
        Me.Txt_Input.Size = New System.Drawing.Size(296, 26)
        Me.Txt_Input.TabIndex = 1
        '
        'But_OK
        '
        Me.But_OK.Location = New System.Drawing.Point(152, 88)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(75, 28)
        Me.But_OK.TabIndex = 2
        Me.But_OK.Text = "OK"
        '
        'But_Cancel
        '
        Me.But_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Cancel.Location = New System.Drawing.Point(233, 88)
        Me.But_Cancel.Name = "But_Cancel"
        Me.But_Cancel.Size = New System.Drawing.Size(75, 28)
        Me.But_Cancel.TabIndex = 3
        Me.But_Cancel.Text = "Cancel"
        '
        'GetInput
        '
        Me.AcceptButton = Me.But_OK
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.CancelButton = Me.But_Cancel
        Me.ClientSize = New System.Drawing.Size(320, 128)
        Me.Controls.Add(Me.But_Cancel)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.Txt_Input)
        Me.Controls.Add(Me.Lab_Message)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lab_Message As System.Windows.Forms.Label
    Friend WithEvents Txt_Input As System.Windows.Forms.TextBox
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents But_Cancel As System.Windows.Forms.Button
End Class
