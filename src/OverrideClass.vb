''' <summary>
''' Keeps an override setting as two flags, with Enabled starting off and SendCommand starting on.
''' Read copies both flags into another instance, Write copies them back, and IsModified compares
''' only its two arguments, not the instance it is called on.
''' </summary>
Public Class OverrideClass
    Public Property Enabled As Boolean
    Public Property SendCommand As Boolean

    Public Sub New()
        Enabled = False
        SendCommand = True
    End Sub

    Public Function IsModified(current As OverrideClass, tempOverride As OverrideClass)
        If current.Enabled <> tempOverride.Enabled Or
            current.SendCommand <> tempOverride.SendCommand Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies this instance's values into the argument; Write copies the other way.
    ''' </summary>
    Public Sub Read(current As OverrideClass)
        current.Enabled = Enabled
        current.SendCommand = SendCommand
    End Sub

    Public Sub Write(current As OverrideClass)
        Enabled = current.Enabled
        SendCommand = current.SendCommand
    End Sub
End Class
