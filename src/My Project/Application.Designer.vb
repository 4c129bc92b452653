Namespace My

    ''' <summary>
    ''' The compiler's My template gives MyApplication its Sub Main; this opens MainForm from it.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.final_touch.MainForm
        End Sub
    End Class
End Namespace
