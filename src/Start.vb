Namespace My
    ' The start: Form1 is the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            MainForm = New Form1
        End Sub
    End Class
End Namespace
