Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FF5_editor_insertor.FF5e
        End Sub
    End Class
End Namespace
