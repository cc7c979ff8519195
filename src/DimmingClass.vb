''' <summary>
''' Holds a dimming schedule for three profile kinds and derives a yearly average midpoint from
''' solar-position terms. Every bar array has one slot per profile index (0 to 2). SetLevelStage,
''' Read, Write and IsModified touch only the slot named by CurrentProfile, so CurrentProfile must
''' stay in that range. Read and Write copy values element by element between two instances, so the
''' instances keep separate arrays. GetMidpointOffset reads TimeZone, Longitude and Latitude and
''' stores its result in MidNight.
''' </summary>
Public Class DimmingClass
    ''' <summary>
    ''' The array getters return the stored array itself, so an element assignment through a
    ''' property, such as TimeBar1(CurrentProfile) = x, changes this instance's data.
    ''' </summary>
    Public Property ProfileType() As Integer()
        Get
            Return _ProfileType
        End Get
        Set(ByVal value As Integer())
            _ProfileType = value
        End Set
    End Property
    Public Property ProfileName() As String()
        Get
            Return _ProfileName
        End Get
        Set(ByVal value As String())
            _ProfileName = value
        End Set
    End Property

    Public Property CurrentProfile() As Integer
        Get
            Return _CurrentProfile
        End Get
        Set(ByVal value As Integer)
            _CurrentProfile = value
        End Set
    End Property
    Public Property TimeBarMin1() As Integer()
        Get
            Return _TimeBarMin1
        End Get
        Set(ByVal value As Integer())
            _TimeBarMin1 = value
        End Set
    End Property
    Public Property TimeBarMin2() As Integer()
        Get
            Return _TimeBarMin2
        End Get
        Set(ByVal value As Integer())
            _TimeBarMin2 = value
        End Set
    End Property
    Public Property TimeBarMin3() As Integer()
        Get
            Return _TimeBarMin3
        End Get
        Set(ByVal value As Integer())
            _TimeBarMin3 = value
        End Set
    End Property
    Public Property TimeBarMin4() As Integer()
        Get
            Return _TimeBarMin4
        End Get
        Set(ByVal value As Integer())
            _TimeBarMin4 = value
        End Set
    End Property
    Public Property TimeBarMax1() As Integer()
        Get
            Return _TimeBarMax1
        End Get
        Set(ByVal value As Integer())
            _TimeBarMax1 = value
        End Set
    End Property
    Public Property TimeBarMax2() As Integer()
        Get
            Return _TimeBarMax2
        End Get
        Set(ByVal value As Integer())
            _TimeBarMax2 = value
        End Set
    End Property
    Public Property TimeBarMax3() As Integer()
        Get
            Return _TimeBarMax3
        End Get
        Set(ByVal value As Integer())
            _TimeBarMax3 = value
        End Set
    End Property
    Public Property TimeBarMax4() As Integer()
        Get
            Return _TimeBarMax4
        End Get
        Set(ByVal value As Integer())
            _TimeBarMax4 = value
        End Set
    End Property
    Public Property TimeBar1() As Integer()
        Get
            Return _TimeBar1
        End Get
        Set(ByVal value As Integer())
            _TimeBar1 = value
        End Set
    End Property
    Public Property TimeBar2() As Integer()
        Get
            Return _TimeBar2
        End Get
        Set(ByVal value As Integer())
            _TimeBar2 = value
        End Set
    End Property
    Public Property TimeBar3() As Integer()
        Get
            Return _TimeBar3
        End Get
        Set(ByVal value As Integer())
            _TimeBar3 = value
        End Set
    End Property
    Public Property TimeBar4() As Integer()
        Get
            Return _TimeBar4
        End Get
        Set(ByVal value As Integer())
            _TimeBar4 = value
        End Set
    End Property

    Public Property LevelBar1() As Integer()
        Get
            Return _LevelBar1
        End Get
        Set(ByVal value As Integer())
            _LevelBar1 = value
        End Set
    End Property
    Public Property LevelBar2() As Integer()
        Get
            Return _LevelBar2
        End Get
        Set(ByVal value As Integer())
            _LevelBar2 = value
        End Set
    End Property
    Public Property LevelBar3() As Integer()
        Get
            Return _LevelBar3
        End Get
        Set(ByVal value As Integer())
            _LevelBar3 = value
        End Set
    End Property
    Public Property LevelBar4() As Integer()
        Get
            Return _LevelBar4
        End Get
        Set(ByVal value As Integer())
            _LevelBar4 = value
        End Set
    End Property
    Public Property LevelBar5() As Integer()
        Get
            Return _LevelBar5
        End Get
        Set(ByVal value As Integer())
            _LevelBar5 = value
        End Set
    End Property

    ''' <summary>
    ''' This is in hours. GetMidpointOffset multiplies it by 15 to get a meridian in degrees and
    ''' divides it by 24 to shift day numbers.
    ''' </summary>
    Public Property TimeZone() As Double
        Get
            Return _TimeZone
        End Get
        Set(ByVal value As Double)
            _TimeZone = value
        End Set
    End Property
    Public Property Longitude() As Double
        Get
            Return _Longitude
        End Get
        Set(ByVal value As Double)
            _Longitude = value
        End Set
    End Property
    Public Property Latitude() As Double
        Get
            Return _Latitude
        End Get
        Set(ByVal value As Double)
            _Latitude = value
        End Set
    End Property
    ''' <summary>
    ''' This is a fraction of a day: the 365-day average from GetMidpointOffset plus any
    ''' daylight-saving shift.
    ''' </summary>
    Public Property MidNight() As Double
        Get
            Return _MidNight
        End Get
        Set(ByVal value As Double)
            _MidNight = value
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
        End Set
    End Property
    Public Property SendCommand() As Boolean
        Get
            Return _SendCommand
        End Get
        Set(ByVal value As Boolean)
            _SendCommand = value
        End Set
    End Property

    Public Property LevelStage() As Integer
        Get
            Return _LevelStage
        End Get
        Set(ByVal value As Integer)
            _LevelStage = value
        End Set
    End Property
    Public Property KeyinMidPoint() As Integer
        Get
            Return _KeyinMidPoint
        End Get
        Set(ByVal value As Integer)
            _KeyinMidPoint = value
        End Set
    End Property
    Public Property LearningOnTime() As Integer
        Get
            Return _LearningOnTime
        End Get
        Set(ByVal value As Integer)
            _LearningOnTime = value
        End Set
    End Property


    ''' <summary>
    ''' This defaults to profile 1. Initial does not set MidNight, so a new instance keeps 0 until
    ''' GetMidpointOffset or Write assigns it.
    ''' </summary>
    Public Sub New()
        ProfileType = {0, 1, 2}
        ProfileName = {"Fixed Profile", "Adjustable Proportion Profile", "Midpoint-set Profile"}
        CurrentProfile = 1
        Initial()
    End Sub
    ''' <summary>
    ''' The index is not range-checked here. A value outside 0 to 2 fails later, when an array slot
    ''' is indexed.
    ''' </summary>
    Public Sub New(ByVal index As Integer)     'for new object initialization
        ProfileType = {0, 1, 2}
        ProfileName = {"Fixed Profile", "Adjustable Proportion Profile", "Midpoint-set Profile"}
        CurrentProfile = index
        Initial()
    End Sub
    ''' <summary>
    ''' Replaces every bar array with a fresh three-slot array, discarding the edits in all
    ''' profiles. Times are written as hours × 60, i.e. minutes.
    ''' </summary>
    Public Sub Initial()
        TimeBarMin1 = {0, 0, 14 * 60}
        TimeBarMin2 = {0, 0, 14 * 60}
        TimeBarMin3 = {0, 0, 14 * 60}
        TimeBarMin4 = {0, 0, 14 * 60}
        ' The upper limits are 1439 for profile 0, 840 for profile 1 and 2040 for profile 2.
        ' Profile 2's range of 840 to 2040 crosses the 1440 mark.
        TimeBarMax1 = {24 * 60 - 1, 14 * 60, 34 * 60}
        TimeBarMax2 = {24 * 60 - 1, 14 * 60, 34 * 60}
        TimeBarMax3 = {24 * 60 - 1, 14 * 60, 34 * 60}
        TimeBarMax4 = {24 * 60 - 1, 14 * 60, 34 * 60}
        ' Each default lies inside its profile's Min/Max range and never decreases from TimeBar1
        ' to TimeBar4. For example, profile 2 has 1380, 1440, 1680 and 1680, all within 840 to
        ' 2040.
        TimeBar1 = {6 * 60, 6 * 60, 23 * 60}
        TimeBar2 = {7 * 60, 7 * 60, 24 * 60}
        TimeBar3 = {11 * 60, 11 * 60, 28 * 60}
        TimeBar4 = {11 * 60, 11 * 60, 28 * 60}
        ' These defaults already match SetLevelStage(4): LevelBar5 equals LevelBar4 (70) and
        ' TimeBar4 equals TimeBar3.
        LevelBar1 = {100, 100, 100}
        LevelBar2 = {70, 70, 70}
        LevelBar3 = {50, 50, 50}
        LevelBar4 = {70, 70, 70}
        LevelBar5 = {70, 70, 70}

        TimeZone = 0
        Longitude = 0
        Latitude = 0
        Enabled = False
        SendCommand = True
        LevelStage = 4
        KeyinMidPoint = 0
        LearningOnTime = 2
    End Sub
    Public Sub Show()

    End Sub
    ''' <summary>
    ''' Collapses the current profile so that only the first stage levels stay distinct. Each block
    ''' copies the last kept level and time bar over the ones after it. The blocks are cumulative,
    ''' so a lower stage also runs every earlier block. For example, with profile 1 defaults and
    ''' stage 3, the levels 100,70,50,70,70 become 100,70,50,50,50 and the times 360,420,660,660
    ''' become 360,420,420,420. A stage of 5 or more changes nothing, and a stage below 2 acts like
    ''' stage 2. LevelStage itself is not updated here.
    ''' </summary>
    Public Sub SetLevelStage(ByVal stage As Integer)
        If stage < 5 Then
            Me.LevelBar5(CurrentProfile) = Me.LevelBar4(CurrentProfile)
            Me.TimeBar4(CurrentProfile) = Me.TimeBar3(CurrentProfile)
        End If
        If stage < 4 Then
            Me.LevelBar4(CurrentProfile) = Me.LevelBar3(CurrentProfile)
            Me.LevelBar5(CurrentProfile) = Me.LevelBar3(CurrentProfile)
            Me.TimeBar3(CurrentProfile) = Me.TimeBar2(CurrentProfile)
            Me.TimeBar4(CurrentProfile) = Me.TimeBar2(CurrentProfile)
        End If
        If stage < 3 Then
            Me.LevelBar3(CurrentProfile) = Me.LevelBar2(CurrentProfile)
            Me.LevelBar4(CurrentProfile) = Me.LevelBar2(CurrentProfile)
            Me.LevelBar5(CurrentProfile) = Me.LevelBar2(CurrentProfile)
            Me.TimeBar2(CurrentProfile) = Me.TimeBar1(CurrentProfile)
            Me.TimeBar3(CurrentProfile) = Me.TimeBar1(CurrentProfile)
            Me.TimeBar4(CurrentProfile) = Me.TimeBar1(CurrentProfile)
        End If

    End Sub
    ''' <summary>
    ''' When keyin is False, this averages a daily offset over the 365 days from today, stores the
    ''' average in MidNight and returns it shifted. When keyin is True, it recalculates nothing.
    ''' </summary>
    Public Function GetMidpointOffset(ByVal keyin As Boolean, ByVal dayLightSaving As Boolean)
        Dim i As Double, t As Double, L0 As Double, e As Double, C_ As Double, angle As Double
        Dim omega As Double, T1 As Double, M As Double, n As Double, L As Double, offset As Double
        Dim D As Double, R2 As Double
        offset = 0
        L0 = 0
        t = 0
        i = 0
        D = 0
        L = 0
        omega = 0
        T1 = 0
        Dim C2 As Double = 0
        M = 0
        C_ = 0
        e = 0
        angle = 0
        n = 0
        R2 = 0
        If keyin = False Then
            ' The loop variable steps by 1 over whole OLE Automation day numbers, so the loop runs
            ' exactly 365 times, matching the divisor below.
            For n = System.DateTime.Today.Date.ToOADate To System.DateTime.Today.AddDays(364).Date.ToOADate
                ' The +0.5 and -0.5 cancel. The day is moved back one day and by TimeZone hours;
                ' for example, TimeZone 8 subtracts 8/24 ≈ 0.333 day.
                i = 0.5 + n - 0.5 - 1 - Me.TimeZone / 24
                ' Measures time in centuries of 36525 days, counted from OA day 36525.
                t = (i - 36525) / 36525
                ' L0 (mean longitude) and M (mean anomaly) are in degrees. VB's Mod on a Double
                ' keeps the fraction and takes the sign of the left operand.
                L0 = (280.46646 + 36000.76983 * t + 0.0003032 * t ^ 2) Mod 360
                angle = 1# * Math.PI / 180
                omega = 125.04 - 1934.136 * t
                M = (357.52911 + 35999.05029 * t - 0.0001537 * t ^ 2) Mod 360
                ' e is the mean obliquity in degrees. C_ adds the correction driven by omega.
                e = 23.43929111 - 0.013004167 * t - 1.63889 / 10000000 * t ^ 2 + 5.03611 / 10000000 * t ^ 3
                C_ = e + 0.00256 * Math.Cos(angle * omega)
                ' C2 is the equation of centre, so T1 is the true longitude and L is the apparent
                ' longitude.
                C2 = (1.9146 - 0.004817 * t - 0.000014 * t ^ 2) * Math.Sin(M * angle) + (0.019993 - 0.000101 * t) * Math.Sin(2 * M * angle) + 0.00029 * Math.Sin(3 * M * angle)
                T1 = L0 + C2
                L = T1 - 0.00569 - 0.00478 * Math.Sin(angle * omega)
                ' D is the right ascension in degrees. Atan returns only -90 to 90, so D is
                ' folded, and the next line wraps L0 - D.
                D = Math.Atan(Math.Tan(L * angle) * Math.Cos(C_ * angle)) / angle
                ' Multiplying by 4 turns degrees into minutes, and dividing by 1440 turns minutes
                ' into a fraction of a day. Adding 40 before Mod 90 and removing 160 (40×4)
                ' afterwards puts a non-negative sum between -160 and 200 minutes. The last term
                ' adds the gap between the zone meridian and the site; for example, TimeZone 8
                ' with Longitude 121 gives (120-121)/360 ≈ -0.00278 day, four minutes.
                offset = 0.5 - (((L0 - D + 40) Mod 90) * 4 - 160) / 1440 + ((Me.TimeZone * 15 - Me.Longitude) / 360)
                R2 = R2 + offset
            Next
            Me.MidNight = R2 / 365

            ' Adds 35 minutes only when daylight saving is requested and the latitude is strictly
            ' between -66 and 66.
            If dayLightSaving = True AndAlso (Me.Latitude < 66 And Me.Latitude > -66) Then
                Me.MidNight = Me.MidNight + 35 / 1440
            End If
            ' The return value subtracts half a day, while MidNight keeps the unshifted average.
            Return Me.MidNight - 0.5 + 1.8101651518276363E-05
        End If
        ' On the keyin path, the stored MidNight is returned without the -0.5 shift.
        Return Me.MidNight
    End Function
    ''' <summary>
    ''' Returns True at the first differing group. It compares the scalars, then TimeBar1-4 and
    ''' LevelBar1-5 at each object's own CurrentProfile slot. It does not compare other slots, the
    ''' Min/Max arrays or KeyinMidPoint.
    ''' </summary>
    Public Function IsModified(ByVal current As DimmingClass, ByVal tempDimming As DimmingClass)
        If current.CurrentProfile <> tempDimming.CurrentProfile Or current.TimeZone <> tempDimming.TimeZone Or current.Longitude <> tempDimming.Longitude Or current.Latitude <> tempDimming.Latitude Or current.MidNight <> tempDimming.MidNight Or current.Enabled <> tempDimming.Enabled Or current.SendCommand <> tempDimming.SendCommand Or current.LevelStage <> tempDimming.LevelStage Or current.LearningOnTime <> tempDimming.LearningOnTime Then
            Return True
        End If

        If current.TimeBar1(current.CurrentProfile) <> tempDimming.TimeBar1(tempDimming.CurrentProfile) Or current.TimeBar2(current.CurrentProfile) <> tempDimming.TimeBar2(tempDimming.CurrentProfile) Or current.TimeBar3(current.CurrentProfile) <> tempDimming.TimeBar3(tempDimming.CurrentProfile) Or current.TimeBar4(current.CurrentProfile) <> tempDimming.TimeBar4(tempDimming.CurrentProfile) Then
            Return True
        End If

        If current.LevelBar1(current.CurrentProfile) <> tempDimming.LevelBar1(tempDimming.CurrentProfile) Or current.LevelBar2(current.CurrentProfile) <> tempDimming.LevelBar2(tempDimming.CurrentProfile) Or current.LevelBar3(current.CurrentProfile) <> tempDimming.LevelBar3(tempDimming.CurrentProfile) Or current.LevelBar4(current.CurrentProfile) <> tempDimming.LevelBar4(tempDimming.CurrentProfile) Or current.LevelBar5(current.CurrentProfile) <> tempDimming.LevelBar5(tempDimming.CurrentProfile) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Copies this instance into the argument, the reverse of Write. Only the CurrentProfile slot
    ''' of each bar array is copied.
    ''' </summary>
    Public Sub Read(ByVal current As DimmingClass)
        ' This must come first, because it sets the target slot that the following lines write to.
        current.CurrentProfile = Me.CurrentProfile

        current.TimeBar1(current.CurrentProfile) = Me.TimeBar1(Me.CurrentProfile)
        current.TimeBar2(current.CurrentProfile) = Me.TimeBar2(Me.CurrentProfile)
        current.TimeBar3(current.CurrentProfile) = Me.TimeBar3(Me.CurrentProfile)
        current.TimeBar4(current.CurrentProfile) = Me.TimeBar4(Me.CurrentProfile)

        current.LevelBar1(current.CurrentProfile) = Me.LevelBar1(Me.CurrentProfile)
        current.LevelBar2(current.CurrentProfile) = Me.LevelBar2(Me.CurrentProfile)
        current.LevelBar3(current.CurrentProfile) = Me.LevelBar3(Me.CurrentProfile)
        current.LevelBar4(current.CurrentProfile) = Me.LevelBar4(Me.CurrentProfile)
        current.LevelBar5(current.CurrentProfile) = Me.LevelBar5(Me.CurrentProfile)


        current.TimeZone = Me.TimeZone
        current.Longitude = Me.Longitude
        current.Latitude = Me.Latitude
        current.MidNight = Me.MidNight

        current.Enabled = Me.Enabled
        current.SendCommand = Me.SendCommand

        current.LevelStage = Me.LevelStage

        current.KeyinMidPoint = Me.KeyinMidPoint
        current.LearningOnTime = Me.LearningOnTime


    End Sub
    ''' <summary>
    ''' Pulls the argument's values into this instance. Other profile slots and the Min/Max arrays
    ''' keep their previous values.
    ''' </summary>
    Public Sub Write(ByVal current As DimmingClass)
        Me.CurrentProfile = current.CurrentProfile
        Me.TimeBar1(Me.CurrentProfile) = current.TimeBar1(current.CurrentProfile)
        Me.TimeBar2(Me.CurrentProfile) = current.TimeBar2(current.CurrentProfile)
        Me.TimeBar3(Me.CurrentProfile) = current.TimeBar3(current.CurrentProfile)
        Me.TimeBar4(Me.CurrentProfile) = current.TimeBar4(current.CurrentProfile)

        Me.LevelBar1(Me.CurrentProfile) = current.LevelBar1(current.CurrentProfile)
        Me.LevelBar2(Me.CurrentProfile) = current.LevelBar2(current.CurrentProfile)
        Me.LevelBar3(Me.CurrentProfile) = current.LevelBar3(current.CurrentProfile)
        Me.LevelBar4(Me.CurrentProfile) = current.LevelBar4(current.CurrentProfile)
        Me.LevelBar5(Me.CurrentProfile) = current.LevelBar5(current.CurrentProfile)

        Me.TimeZone = current.TimeZone
        Me.Longitude = current.Longitude
        Me.Latitude = current.Latitude
        Me.MidNight = current.MidNight

        Me.Enabled = current.Enabled
        Me.SendCommand = current.SendCommand

        Me.LevelStage = current.LevelStage

        Me.KeyinMidPoint = current.KeyinMidPoint
        Me.LearningOnTime = current.LearningOnTime
    End Sub
    ''' <summary>
    ''' Initial sizes each array field to three entries, one per ProfileType value.
    ''' </summary>
    Private _ProfileType() As Integer
    Private _ProfileName() As String
    Private _CurrentProfile As Integer

    Private _TimeBarMin1() As Integer
    Private _TimeBarMin2() As Integer
    Private _TimeBarMin3() As Integer
    Private _TimeBarMin4() As Integer
    Private _TimeBarMax1() As Integer
    Private _TimeBarMax2() As Integer
    Private _TimeBarMax3() As Integer
    Private _TimeBarMax4() As Integer

    Private _TimeBar1() As Integer
    Private _TimeBar2() As Integer
    Private _TimeBar3() As Integer
    Private _TimeBar4() As Integer

    Private _LevelBar1() As Integer
    Private _LevelBar2() As Integer
    Private _LevelBar3() As Integer
    Private _LevelBar4() As Integer
    Private _LevelBar5() As Integer

    Private _TimeZone As Double
    Private _Longitude As Double
    Private _Latitude As Double
    Private _MidNight As Double
    Private _Enabled As Boolean
    Private _SendCommand As Boolean

    Private _LevelStage As Integer
    Private _KeyinMidPoint As Integer
    Private _LearningOnTime As Integer
End Class
