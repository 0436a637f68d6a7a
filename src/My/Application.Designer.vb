Namespace My
    ' The start: the compiler's My template gives Sub Main, which runs MyApplication; MainForm is
    ' its default instance.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Aero.MainForm
        End Sub
    End Class
End Namespace
