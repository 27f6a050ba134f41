Namespace My
    Partial Friend Class MyApplication
        ' Opens the topinweb window, or the muzik window when started with the argument "muzik".
        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Contains("muzik") Then Me.MainForm = Global.MP3_INDIRMECE.muzik Else Me.MainForm = Global.MP3_INDIRMECE.topinweb
        End Sub
    End Class
End Namespace
