Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' 起動時に開くフォーム
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DorvaDor.MainForm
        End Sub

    End Class

End Namespace
