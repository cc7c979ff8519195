''' <summary>
''' Holds day log settings, defaulting to disabled at 14:00 with no command sent. Read copies them
''' out to another instance, Write copies them in, and IsModified compares two instances field by
''' field.
''' </summary>
Public Class DayLogClass

    Public Property Enabled() As Boolean
    Public Property InitialTime() As Int32
    Public Property SendCommand() As Boolean

    Public Sub New()
        Initial()
    End Sub

    Public Sub Initial()
        Enabled = False 'Day Log is disabled by default
        ' Stored as minutes after midnight, so 14:00 becomes 14 * 60 = 840.
        InitialTime = 14 * 60 'set 14:00 as default initial time 
        SendCommand = False
    End Sub

    ''' <summary>
    ''' Uses only its two arguments, not Me, and returns True if any of the three settings differs.
    ''' </summary>
    Public Function IsModified(current As DayLogClass, tempDayLog As DayLogClass)

        If current.Enabled <> tempDayLog.Enabled Or
            current.InitialTime <> tempDayLog.InitialTime Or
            current.SendCommand <> tempDayLog.SendCommand Then

            Return True
        Else
            Return False
        End If

    End Function

    Public Sub Read(ByVal current As DayLogClass)

        current.Enabled = Me.Enabled
        current.InitialTime = Me.InitialTime
        current.SendCommand = Me.SendCommand

    End Sub

    Public Sub Write(ByVal current As DayLogClass)

        Me.Enabled = current.Enabled
        Me.InitialTime = current.InitialTime
        Me.SendCommand = current.SendCommand

    End Sub


End Class
