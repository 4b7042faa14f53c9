Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ProNixie8Tube.FrmNixie8Tube
        End Sub
    End Class
End Namespace
