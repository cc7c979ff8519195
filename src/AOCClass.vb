Public Class AOCClass
    Public Property Enabled As Boolean
    Public Property CurrentPercent As Integer
    Public Property CurrentmA As Integer
    Public Property SendCommand As Boolean

    Public Sub New()
        Enabled = False
        ' TrackBar1 starts at 100 % and TextBox3 at "N/A", which reads as 0 mA.
        CurrentPercent = 100
        CurrentmA = 0
        SendCommand = True
    End Sub

    ''' <summary>
    ''' Compares only the two arguments; this instance's own values play no part.
    ''' </summary>
    Public Function IsModified(current As AOCClass, tempAOC As AOCClass)
        If current.Enabled <> tempAOC.Enabled Or
            current.CurrentPercent <> tempAOC.CurrentPercent Or
            current.CurrentmA <> tempAOC.CurrentmA Or
            current.SendCommand <> tempAOC.SendCommand Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies this instance's values into the argument; Write copies the other way.
    ''' </summary>
    Public Sub Read(current As AOCClass)
        current.Enabled = Enabled
        current.CurrentPercent = CurrentPercent
        current.CurrentmA = CurrentmA
        current.SendCommand = SendCommand
    End Sub

    Public Sub Write(current As AOCClass)
        Enabled = current.Enabled
        CurrentPercent = current.CurrentPercent
        CurrentmA = current.CurrentmA
        SendCommand = current.SendCommand
    End Sub
End Class
