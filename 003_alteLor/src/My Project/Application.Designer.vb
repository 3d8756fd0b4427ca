Namespace My

    ''' <summary>
    ''' The program's start: Form1 is the main window, and the program ends when it closes.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.alteLor.Form1
        End Sub

    End Class

End Namespace
