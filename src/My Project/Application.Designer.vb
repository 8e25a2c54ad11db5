Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.HydCalc.HydCalc
        End Sub

    End Class

End Namespace
