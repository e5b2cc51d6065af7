Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PantheonGenerator.PanGen
        End Sub

    End Class

End Namespace
