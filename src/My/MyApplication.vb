Namespace My
    ' The program starts on the Form_Main default instance, the one that Module_Wiper draws its
    ' progress on.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.My_Disk_Wiper.Form_Main
        End Sub
    End Class
End Namespace
