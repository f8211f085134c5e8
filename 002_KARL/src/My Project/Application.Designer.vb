Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.KARL.KARL
        End Sub

    End Class

End Namespace
