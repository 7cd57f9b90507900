Partial Class Frm_Users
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
        Me.Label = New System.Windows.Forms.Label
        Me.Lst_Users = New System.Windows.Forms.ListBox
        Me.But_Select = New System.Windows.Forms.Button
        Me.But_Add = New System.Windows.Forms.Button
        Me.But_Remove = New System.Windows.Forms.Button
        Me.But_ChangePass = New System.Windows.Forms.Button
        Me.But_AdminReset = New System.Windows.Forms.Button
        Me.But_Exit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label
        '
        Me.Label.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.Location = New System.Drawing.Point(12, 12)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(376, 29)
        Me.Label.TabIndex = 0
        Me.Label.Text = "Players"
        Me.Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Lst_Users
        '
        Me.Lst_Users.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lst_Users.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lst_Users.ItemHeight = 18
        Me.Lst_Users.Location = New System.Drawing.Point(23, 56)
        Me.Lst_Users.Name = "Lst_Users"
        Me.Lst_Users.Size = New System.Drawing.Size(180, 220)
        Me.Lst_Users.TabIndex = 1
        '
        'But_Select
        '
        Me.But_Select.Location = New System.Drawing.Point(223, 56)
        Me.But_Select.Name = "But_Select"
        Me.But_Select.Size = New System.Drawing.Size(150, 30)
        Me.But_Select.TabIndex = 2
        Me.But_Select.Text = "Choose"
        '
        'But_Add
        '
        Me.But_Add.Location = New System.Drawing.Point(223, 94)
        Me.But_Add.Name = "But_Add"
        Me.But_Add.Size = New System.Drawing.Size(150, 30)
        Me.But_Add.TabIndex = 3
        Me.But_Add.Text = "Add a player"
        '
        'But_Remove
        '
        Me.But_Remove.Location = New System.Drawing.Point(223, 132)
        Me.But_Remove.Name = "But_Remove"
        Me.But_Remove.Size = New System.Drawing.Size(150, 30)
        Me.But_Remove.TabIndex = 4
        Me.But_Remove.Text = "Remove"
        '
        'But_ChangePass
        '
        Me.But_ChangePass.Location = New System.Drawing.Point(223, 170)
        Me.But_ChangePass.Name = "But_ChangePass"
        Me.But_ChangePass.Size = New System.Drawing.Size(150, 30)
        Me.But_ChangePass.TabIndex = 5
        Me.But_ChangePass.Text = "Change password"
        '
        'But_AdminReset
        '
        Me.But_AdminReset.Location = New System.Drawing.Point(223, 208)
        Me.But_AdminReset.Name = "But_AdminReset"
        Me.But_AdminReset.Size = New System.Drawing.Size(150, 30)
        Me.But_AdminReset.TabIndex = 6
        Me.But_AdminReset.Text = "Admin: reset password"
        '
        'But_Exit
        '
        Me.But_Exit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Exit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Exit.Location = New System.Drawing.Point(319, 290)
        Me.But_Exit.Name = "But_Exit"
        Me.But_Exit.Size = New System.Drawing.Size(54, 31)
        Me.But_Exit.TabIndex = 7
        Me.But_Exit.Text = "Exit"
        Me.But_Exit.UseVisualStyleBackColor = False
        '
        'Frm_Users
        '
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.CancelButton = Me.But_Exit
        Me.ClientSize = New System.Drawing.Size(400, 336)
        Me.Controls.Add(Me.But_Exit)
        Me.Controls.Add(Me.But_AdminReset)
        Me.Controls.Add(Me.But_ChangePass)
        Me.Controls.Add(Me.But_Remove)
        Me.Controls.Add(Me.But_Add)
        Me.Controls.Add(Me.But_Select)
        Me.Controls.Add(Me.Lst_Users)
        Me.Controls.Add(Me.Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Frm_Users"
        Me.Text = "Players"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Lst_Users As System.Windows.Forms.ListBox
    Friend WithEvents But_Select As System.Windows.Forms.Button
    Friend WithEvents But_Add As System.Windows.Forms.Button
    Friend WithEvents But_Remove As System.Windows.Forms.Button
    Friend WithEvents But_ChangePass As System.Windows.Forms.Button
    Friend WithEvents But_AdminReset As System.Windows.Forms.Button
    Friend WithEvents But_Exit As System.Windows.Forms.Button
End Class
