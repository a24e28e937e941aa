Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Starts the program on the main window's default instance, the one My.Forms hands out.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Programmer_Torralin_P3.Form_Programmer_Torralin_P2
        End Sub
    End Class
End Namespace
