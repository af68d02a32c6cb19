Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RadioControl.RadioSerialControl
        End Sub
    End Class
End Namespace
