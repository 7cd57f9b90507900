''' <summary>
''' Asks for one line of input. OK leaves the text in Q_Answer; Cancel or closing leaves "".
''' </summary>
Public Class GetInput
    Private InputType As Short

    ''' <summary>
    ''' InputType is Q_Numeric, Q_Alpha, Q_AlphaNum or Q_Password; Locate places the dialog over
    ''' Caller.
    ''' </summary>
    Public Sub Initialise(ByVal Caller As Form, ByVal Message As String, ByVal MaxLength As Short,
                          ByVal InputType As Short, ByVal Locate As Boolean, ByVal Title As String)
        Q_Answer = ""
        Me.InputType = InputType
        Lab_Message.Text = Message
        Txt_Input.MaxLength = MaxLength
        Txt_Input.UseSystemPasswordChar = InputType = Q_Password
        Text = Title
        If Locate Then LocateSubForm(Caller, Me)
    End Sub

    Private Sub Txt_Input_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Txt_Input.KeyPress
        If Char.IsControl(e.KeyChar) Then Exit Sub
        Select Case InputType
            Case Q_Numeric : e.Handled = Not Char.IsDigit(e.KeyChar)
            Case Q_Alpha : e.Handled = Not Char.IsLetter(e.KeyChar)
            Case Q_AlphaNum : e.Handled = Not Char.IsLetterOrDigit(e.KeyChar)
        End Select
    End Sub

    Private Sub But_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK.Click
        Q_Answer = Txt_Input.Text
        Me.Close()
    End Sub
End Class
