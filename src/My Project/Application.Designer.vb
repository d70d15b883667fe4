Namespace My
    Partial Friend Class MyApplication
        ' Form1 is the main form: its default instance is the one on the screen, so the module
        ' GenerujDokumenty reaches it through Form1.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JK_Magazyn3.Form1
        End Sub
    End Class
End Namespace
