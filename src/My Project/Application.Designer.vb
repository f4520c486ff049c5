Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BelvoLio.frmImage
        End Sub
    End Class
End Namespace
