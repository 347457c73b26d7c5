Namespace My
    ' The compiler supplies My.Application and its Main for MyType WindowsForms; this part names
    ' the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            MainForm = Global.Návrh_rotačního_pohonu.Form1
        End Sub
    End Class
End Namespace
