Namespace My
    ' The application framework starts with the splash frmWinieta; its timer runs Proced.Main and shows frmAstrolog.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication.frmWinieta
        End Sub
    End Class
End Namespace
