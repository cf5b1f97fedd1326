Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TCID51_09110.FormMain
        End Sub

    End Class

End Namespace
