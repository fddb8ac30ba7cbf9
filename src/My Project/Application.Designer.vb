Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LEDToo6.frmMain
        End Sub
    End Class
End Namespace
