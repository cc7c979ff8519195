Namespace My

    ''' <summary>
    ''' The program's own part of My.Application: the main form is MainForm's default instance, the
    ''' one that CommandClass, FileHandleClass and the dialogs read.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SmartTimerDimmingProgram.MainForm
        End Sub

    End Class

End Namespace
