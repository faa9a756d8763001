Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.eFootball_2021_Mod_Manager.Form1
        End Sub
    End Class
End Namespace
