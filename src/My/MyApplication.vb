Namespace My
    ' Names the form that the compiler's Sub Main runs.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowHider.HIDEwin
        End Sub
    End Class
End Namespace
