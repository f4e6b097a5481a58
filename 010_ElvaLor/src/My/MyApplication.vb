Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ElvaLor.FrmStart
        End Sub
    End Class
End Namespace
