''' <summary>
''' Holds six lifetime settings and copies them between instances. Read pushes this object's values
''' into another instance, Write pulls another instance's values into this one, and IsModified
''' compares two given instances without looking at this one.
''' </summary>
Public Class LifeTimeClass
    Public Property Enabled As Boolean
    Public Property WorkTimeEnabled As Boolean
    Public Property WorkTime As Integer
    Public Property Warranty As Integer
    Public Property SendCommand As Boolean
    Public Property ResetEnabled As Boolean

    ''' <summary>
    ''' A new instance starts with every flag off except SendCommand, WorkTime at 0 and Warranty at
    ''' 500.
    ''' </summary>
    Public Sub New()
        Enabled = False
        WorkTimeEnabled = False
        WorkTime = 0
        Warranty = 500
        SendCommand = True
        ResetEnabled = False
    End Sub

    ''' <summary>
    ''' Returns True when any of the six properties differ between the two arguments, and False when
    ''' all match.
    ''' </summary>
    Public Function IsModified(current As LifeTimeClass, tempLifeTime As LifeTimeClass)
        If current.Enabled <> tempLifeTime.Enabled Or _
            current.Warranty <> tempLifeTime.Warranty Or _
            current.SendCommand <> tempLifeTime.SendCommand Or _
        current.WorkTimeEnabled <> tempLifeTime.WorkTimeEnabled Or
        current.WorkTime <> tempLifeTime.WorkTime Or
        current.ResetEnabled <> tempLifeTime.ResetEnabled Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Overwrites every property of the argument with this instance's values.
    ''' </summary>
    Public Sub Read(current As LifeTimeClass)
        current.Enabled = Enabled
        current.WorkTimeEnabled = WorkTimeEnabled
        current.WorkTime = WorkTime
        current.Warranty = Warranty
        current.SendCommand = SendCommand
        current.ResetEnabled = ResetEnabled
    End Sub

    ''' <summary>
    ''' Overwrites every property of this instance with the argument's values.
    ''' </summary>
    Public Sub Write(current As LifeTimeClass)
        Enabled = current.Enabled
        WorkTimeEnabled = current.WorkTimeEnabled
        WorkTime = current.WorkTime
        Warranty = current.Warranty
        SendCommand = current.SendCommand
        ResetEnabled = current.ResetEnabled
    End Sub
End Class
