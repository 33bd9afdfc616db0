Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CallBouncer.CallBouncer
        End Sub

    End Class

End Namespace
