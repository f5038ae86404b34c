Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            ' The framework shows this default MainScreen instance first; closing it ends the
            ' application.
            Me.MainForm = Global.TelleVia.MainScreen
        End Sub

    End Class

End Namespace
