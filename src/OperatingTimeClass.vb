''' <summary>
''' Holds four operating-time settings, each starting from a fixed value, and keeps pairs of
''' instances in step. IsModified reports whether any of the four differs between two instances.
''' Read pushes this instance's values into another, and Write pulls another's values into this one.
''' </summary>
Public Class OperatingTimeClass
    Public Property EOLAlertEnabled As Boolean
    Public Property WorkDuration As Integer
    Public Property DriverWarranty As Integer
    Public Property SendCommand As Boolean

    Public Sub New()
        EOLAlertEnabled = False
        WorkDuration = 0
        DriverWarranty = 500
        SendCommand = True
    End Sub

    ''' <summary>
    ''' Compares only the two arguments; this instance's own values play no part.
    ''' </summary>
    Public Function IsModified(current As OperatingTimeClass, tempOperatingTime As OperatingTimeClass)
        ' Or evaluates all four comparisons even after one has differed. With no declared return
        ' type, the function hands back its Boolean boxed as Object.
        If current.EOLAlertEnabled <> tempOperatingTime.EOLAlertEnabled Or
            current.WorkDuration <> tempOperatingTime.WorkDuration Or
            current.DriverWarranty <> tempOperatingTime.DriverWarranty Or
            current.SendCommand <> tempOperatingTime.SendCommand Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies this instance's values into the argument; Write copies the other way.
    ''' </summary>
    Public Sub Read(current As OperatingTimeClass)
        current.EOLAlertEnabled = EOLAlertEnabled
        current.WorkDuration = WorkDuration
        current.DriverWarranty = DriverWarranty
        current.SendCommand = SendCommand
    End Sub

    ''' <summary>
    ''' A Nothing argument throws NullReferenceException on the first property access, as it does in
    ''' Read and IsModified.
    ''' </summary>
    Public Sub Write(current As OperatingTimeClass)
        EOLAlertEnabled = current.EOLAlertEnabled
        WorkDuration = current.WorkDuration
        DriverWarranty = current.DriverWarranty
        SendCommand = current.SendCommand
    End Sub
End Class
