Imports Programmer_Torralin_P3
Imports Xunit

''' <summary>
''' Drives the program's own forms, as My.Forms joins them, against the device stand-in
''' (stubs/device.sh sets DEVICE_PORT and DEVICE_LOG).
''' </summary>
Public Class PasswordTests

    ''' <summary>
    ''' Main is the My.Forms default instance, so every test shares one window, one serial port and
    ''' one pair of password fields, and state left by one test carries into the next.
    ''' </summary>
    Private ReadOnly Main As Form_Programmer_Torralin_P2 = Programmer_Torralin_P3.My.MyProject.Forms.Form_Programmer_Torralin_P2

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so the shared window is shown again
    ''' before every test runs.
    ''' </summary>
    Public Sub New()
        Main.Show()
    End Sub

    ''' <summary>
    ''' The click disables Main and shows the default Form_Password instance, and that same instance
    ''' is returned so the test can fill its box and press its buttons.
    ''' </summary>
    Private Function Dialog() As Form_Password
        Main.Button_Password.PerformClick()
        Return Programmer_Torralin_P3.My.MyProject.Forms.Form_Password
    End Function

    ''' <summary>
    ''' The whole log is read each time, and tests compare it against an earlier reading, so text
    ''' already in it does not matter.
    ''' </summary>
    Private Shared Function Received() As String
        Return System.IO.File.ReadAllText(Environment.GetEnvironmentVariable("DEVICE_LOG"))
    End Function

    ''' <summary>
    ''' Each call flips the port, opening it on DEVICE_PORT when closed and closing it when open, so
    ''' calls must pair up to leave the port closed.
    ''' </summary>
    Private Sub TogglePort()
        Main.ComboBox_Port.Text = Environment.GetEnvironmentVariable("DEVICE_PORT")
        Main.Button_Port.PerformClick()
    End Sub

    <Fact>
    Public Sub PasswordButtonDisablesMainWindowAndShowsDialog()
        Dim form = Dialog()
        Assert.False(Main.Enabled)
        Assert.True(form.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub PortButtonOpensAndClosesPort()
        TogglePort()
        Assert.True(Main.ComPortOpen())
        TogglePort()
        Assert.False(Main.ComPortOpen())
    End Sub

    <Fact>
    Public Sub OkSendsPaddedPasswordWhilePortIsOpen()
        Dim before = Received().Length
        TogglePort()
        Dim form = Dialog()
        form.TextBox_Password.Text = "abc"
        form.Button_Password_OK.PerformClick()
        Dim deadline = Now.AddSeconds(5)
        ' "abc" padded to eight characters adds 8 to the log, so the loop polls every 50 ms until
        ' that many arrive or five seconds pass.
        While Received().Length < before + 8 AndAlso Now < deadline
            Threading.Thread.Sleep(50)
        End While
        ' The port is closed before the asserts, so a failing assert still leaves it closed for
        ' the next test.
        TogglePort()
        Assert.Equal("abc     ", Received().Substring(before))
        Assert.Equal("abc", Main.Password_TBox)
        Assert.True(Main.Enabled)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OkWithEmptyBoxWhilePortIsClosedSendsNothing()
        Dim before = Received()
        Dim form = Dialog()
        form.TextBox_Password.Text = ""
        form.Button_Password_OK.PerformClick()
        ' An empty box still pads to eight spaces, but with the port closed nothing is written, so
        ' the log must match the earlier reading.
        Assert.Equal("        ", Main.Password_Dev)
        Assert.Equal(before, Received())
    End Sub

    <Fact>
    Public Sub UseLastPasswordFillsAndLocksTheBoxThenEmptiesAndUnlocksIt()
        Main.Password_TBox = "last"
        Dim form = Dialog()
        form.CheckBox_Use_last_password.Checked = True
        Assert.Equal("last", form.TextBox_Password.Text)
        Assert.False(form.TextBox_Password.Enabled)
        Assert.False(form.Label_Password.Enabled)
        form.CheckBox_Use_last_password.Checked = False
        Assert.Equal("", form.TextBox_Password.Text)
        Assert.True(form.TextBox_Password.Enabled)
        Assert.True(form.Label_Password.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub CancelAndTitleBarCloseEnableMainWindowAndKeepPassword()
        ' The typed "new" must not replace "kept" after Cancel or a title-bar close, and both must
        ' enable Main again.
        Main.Password_TBox = "kept"
        Dim form = Dialog()
        form.TextBox_Password.Text = "new"
        form.Button_Password_Cancel.PerformClick()
        Assert.True(Main.Enabled)
        form = Dialog()
        form.TextBox_Password.Text = "new"
        form.Close()
        Assert.True(Main.Enabled)
        Assert.Equal("kept", Main.Password_TBox)
    End Sub
End Class
