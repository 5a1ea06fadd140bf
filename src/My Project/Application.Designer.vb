Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MusicTools.My.Forms.MusicTools
        End Sub
    End Class
End Namespace
