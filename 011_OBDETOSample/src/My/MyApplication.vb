Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.OBDETO_Sample.FrmSample
        End Sub
    End Class
End Namespace
