Namespace My
    ' My.Application runs with Form1 as the main window.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GarriRa.Form1
        End Sub
    End Class
End Namespace
