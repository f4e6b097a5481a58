Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PGC04Sample.frmStart
        End Sub
    End Class
End Namespace
