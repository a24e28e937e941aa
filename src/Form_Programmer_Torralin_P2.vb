Public Class Form_Programmer_Torralin_P2

    ''' <summary>
    ''' The last password as typed in Form_Password; "Use last entered password" refills the box with it.
    ''' </summary>
    Public Password_TBox As String = ""

    ''' <summary>
    ''' The same password padded with spaces to eight characters, as it is sent to the device.
    ''' </summary>
    Public Password_Dev As String = ""

    Private Sub Form_Programmer_Torralin_P2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ComboBox_Port.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
    End Sub

    Public Function ComPortOpen() As Boolean
        Return SerialPort1.IsOpen
    End Function

    Public Sub OkPassword()
        SerialPort1.Write(Password_Dev)
    End Sub

    Private Sub Button_Port_Click(sender As Object, e As EventArgs) Handles Button_Port.Click
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
            Button_Port.Text = "&Open port"
        Else
            SerialPort1.PortName = ComboBox_Port.Text
            SerialPort1.Open()
            Button_Port.Text = "&Close port"
        End If
    End Sub

    Private Sub Button_Password_Click(sender As Object, e As EventArgs) Handles Button_Password.Click
        Me.Enabled = False
        My.Forms.Form_Password.Show()
    End Sub
End Class
