Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JalroVo.frmMain
        End Sub
    End Class
End Namespace
