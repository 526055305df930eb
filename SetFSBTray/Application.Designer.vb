Namespace My

    ''' <summary>
    ''' The application framework's start: the default Tray instance is the hidden main form that
    ''' holds the notification-area icon.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SetFSBTray.Tray
        End Sub
    End Class
End Namespace
