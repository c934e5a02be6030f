Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Form1's default instance is the main window: Form2 and Form3 read its data through it.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SredniaRuchomaSredniaWazona.Form1
        End Sub

    End Class

End Namespace
