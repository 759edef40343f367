Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.URLManager.frmMain
        End Sub

    End Class

End Namespace
