Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SOLA_SE2_Controller.Form1_SOLA_SE2
        End Sub
    End Class
End Namespace
