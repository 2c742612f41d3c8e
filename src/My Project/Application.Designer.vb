Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.HA1600_Updater_2.Form1
        End Sub
    End Class
End Namespace
