Namespace My
    ' The VB application framework starts the program with the default instance of Form1 as its
    ' main form, the one that FormFind and FormInfo reach.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TestDxfReader.Form1
        End Sub
    End Class
End Namespace
