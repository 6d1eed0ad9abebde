Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ALLETO.frmJALNODEXMain
        End Sub

    End Class

End Namespace
