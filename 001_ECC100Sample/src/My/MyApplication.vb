Namespace My

    Partial Friend Class MyApplication

        ' The launcher starts the program as "ECC100Sample.exe  /JP /MID=36"; only /JP is read.
        Protected Overrides Sub OnCreateMainForm()
            mdlCommon.Language = InStr(UCase(Command()), "/JP") <> 0
            InitCtlSetting()
            Me.MainForm = Global.ECC100Sample.MainForm
        End Sub
    End Class
End Namespace
