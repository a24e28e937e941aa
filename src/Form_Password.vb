''' <summary>
''' Collects a password for the main programmer form, stores it there both as typed and as a copy
''' padded with spaces to at least eight characters, re-enables that form however this dialog
''' closes, and starts its password step only if its port is open.
''' </summary>
Public Class Form_Password

    ''' <summary>
    ''' Also runs on the title-bar close button, so the main form is re-enabled on every exit path.
    ''' </summary>
    Private Sub Form_Password_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.Form_Programmer_Torralin_P2.Enabled = True
    End Sub

    Private Sub Form_Password_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.CenterToScreen()
    End Sub

    Private Sub Button_Password_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Password_Cancel.Click
        My.Forms.Form_Programmer_Torralin_P2.Enabled = True
        Me.Close()
    End Sub

    Private Sub Button_Password_OK_Click(sender As Object, e As EventArgs) Handles Button_Password_OK.Click
        My.Forms.Form_Programmer_Torralin_P2.Password_TBox = TextBox_Password.Text
        My.Forms.Form_Programmer_Torralin_P2.Password_Dev = My.Forms.Form_Programmer_Torralin_P2.Password_TBox
        ' Pads but never truncates: "abc" becomes "abc" plus five spaces, while a ten-character
        ' entry is kept as is.
        While (Len(My.Forms.Form_Programmer_Torralin_P2.Password_Dev) < 8)
            My.Forms.Form_Programmer_Torralin_P2.Password_Dev &= " "
        End While
        My.Forms.Form_Programmer_Torralin_P2.Enabled = True
        Me.Close()
        If My.Forms.Form_Programmer_Torralin_P2.ComPortOpen() Then
            My.Forms.Form_Programmer_Torralin_P2.OkPassword()
        End If
    End Sub

    Private Sub CheckBox_Use_last_password_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Use_last_password.CheckedChanged
        If CheckBox_Use_last_password.Checked Then
            ' Reuses the unpadded text from the previous OK.
            TextBox_Password.Text = My.Forms.Form_Programmer_Torralin_P2.Password_TBox
            TextBox_Password.Enabled = False
            Label_Password.Enabled = False
        Else
            TextBox_Password.Text = ""
            TextBox_Password.Enabled = True
            Label_Password.Enabled = True
        End If
    End Sub
End Class
