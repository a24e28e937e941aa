<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Programmer_Torralin_P2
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ComboBox_Port = New System.Windows.Forms.ComboBox()
        Me.Button_Port = New System.Windows.Forms.Button()
        Me.Button_Password = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SuspendLayout()
        '
        'ComboBox_Port
        '
        Me.ComboBox_Port.Location = New System.Drawing.Point(12, 14)
        Me.ComboBox_Port.Name = "ComboBox_Port"
        Me.ComboBox_Port.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox_Port.TabIndex = 0
        '
        'Button_Port
        '
        Me.Button_Port.Location = New System.Drawing.Point(196, 12)
        Me.Button_Port.Name = "Button_Port"
        Me.Button_Port.Size = New System.Drawing.Size(94, 26)
        Me.Button_Port.TabIndex = 1
        Me.Button_Port.Text = "&Open port"
        '
        'Button_Password
        '
        Me.Button_Password.Location = New System.Drawing.Point(196, 50)
        Me.Button_Password.Name = "Button_Password"
        Me.Button_Password.Size = New System.Drawing.Size(94, 26)
        Me.Button_Password.TabIndex = 2
        Me.Button_Password.Text = "&Password..."
        '
        'Form_Programmer_Torralin_P2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 90)
        Me.Controls.Add(Me.Button_Password)
        Me.Controls.Add(Me.Button_Port)
        Me.Controls.Add(Me.ComboBox_Port)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Programmer_Torralin_P2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programmer_Torralin_P3"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBox_Port As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Port As System.Windows.Forms.Button
    Friend WithEvents Button_Password As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
End Class
