Namespace My
    ' Sets the main form that the compiler's My.MyApplication.Main shows at start.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PenUploadUtility.frmMain
        End Sub
    End Class
End Namespace
