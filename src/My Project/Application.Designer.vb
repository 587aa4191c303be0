Namespace My

    ' Makes frmMain the main form; the program ends when it closes.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Salários.frmMain
        End Sub

    End Class

End Namespace
