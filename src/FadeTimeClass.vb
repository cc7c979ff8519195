Imports System

''' <summary>
''' Fade Time
''' </summary>
Public Class FadeTimeClass

    Private _Enabled As Boolean
    Public Property Enabled As Boolean
        Get
            Return _Enabled
        End Get
        Set(value As Boolean)
            _Enabled = value
        End Set
    End Property

    Private _LevelStage As Integer
    Public Property LevelStage As Integer
        Get
            Return _LevelStage
        End Get
        Set(value As Integer)
            _LevelStage = value
        End Set
    End Property

    Private _Interval As Integer()
    Public Property Interval As Integer()
        Get
            Return _Interval
        End Get
        Set(value As Integer())
            _Interval = value
        End Set
    End Property

    Private _SendCommand As Boolean
    Public Property SendCommand As Boolean
        Get
            Return _SendCommand
        End Get
        Set(value As Boolean)
            _SendCommand = value
        End Set
    End Property


    Public Sub New()
        Enabled = True
        LevelStage = 4
        Interval = New Integer() {1, 150, 150, 150, 150}
        SendCommand = True
    End Sub


    ''' <summary>
    ''' compare tempFadeTime and current
    ''' </summary>
    Public Function IsModified(ByVal current As FadeTimeClass, ByVal tempFadeTime As FadeTimeClass)
        ' LevelStage is not compared, so only Enabled, SendCommand and the intervals below decide
        ' the result.
        If current.Enabled <> tempFadeTime.Enabled Or current.SendCommand <> tempFadeTime.SendCommand Then Return True

        ' Uses this instance's LevelStage, so both Interval arrays need LevelStage + 1 entries or
        ' indexing throws. With the default 4, the start step and the four level steps, indexes 0
        ' to 4, are compared.
        For idx As Integer = 0 To LevelStage
            If current.Interval(idx) <> tempFadeTime.Interval(idx) Then Return True
        Next

        Return False
    End Function


    ''' <summary>
    ''' read parameter
    ''' </summary>
    Public Sub Read(ByVal current As FadeTimeClass)
        current.Enabled = Enabled
        current.LevelStage = LevelStage
        ' Copies the array, so the two objects do not share one Interval array afterwards.
        current.Interval = Interval.Clone()
        current.SendCommand = SendCommand
    End Sub
    ''' <summary>
    ''' write parameter
    ''' </summary>
    Public Sub Write(ByVal current As FadeTimeClass)
        Enabled = current.Enabled
        LevelStage = current.LevelStage
        ' Copies current's array, as in Read.
        Interval = current.Interval.Clone()
        SendCommand = current.SendCommand
    End Sub


End Class
