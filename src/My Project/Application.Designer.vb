Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Dorrira.My.MyProject.Forms.FormMain
        End Sub

    End Class

End Namespace
