Namespace My

    Partial Friend Class MyApplication

        ' The program's start: its main window is dbamdi, whose Load runs the start-up.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AQT.dbamdi
        End Sub

    End Class

End Namespace
