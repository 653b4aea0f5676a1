Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Custom_Properties_Manager.ApplicationMainForm
        End Sub

    End Class

End Namespace
