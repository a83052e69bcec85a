Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' Makes frmMain's default instance the form the application opens first.
            Me.MainForm = Global.UPCGenerator1._5.frmMain
        End Sub
    End Class
End Namespace
