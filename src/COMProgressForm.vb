''' <summary>
''' Form whose close button shuts the form when clicked.
''' </summary>
Public Class COMProgressForm

    Private Sub Close_Button_Click(sender As System.Object, e As System.EventArgs) Handles Close_Button.Click
        Me.Close()
    End Sub

End Class
