Namespace My
    ' The start form of the My application: K_MAIN, whose Load shows K_LOAD (the login).
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TELTEFEN.K_MAIN
        End Sub
    End Class
End Namespace
