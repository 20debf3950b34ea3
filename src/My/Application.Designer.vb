Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The MDI main window is the form the program starts with.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SEFA.MDIParent
        End Sub

    End Class

End Namespace
