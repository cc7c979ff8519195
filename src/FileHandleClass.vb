''' <summary>
''' Saves and reloads the program's settings as a text file with one "Key=,value," line per setting.
''' WriteToFile takes the values from MainForm's live setting objects (cProject, cAOC, cCLO and so
''' on) and overwrites FilePath with them in a fixed order. ReadFromFile parses the same keys back
''' from FilePath into the separate cTemp objects and leaves the live objects unchanged. FilePath
''' must be set before either method is called. Both methods catch their own errors and report them
''' in a message box instead of raising them.
''' </summary>
Public Class FileHandleClass
    '檔案會用逗號分隔

    Private _FileName As String
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Both ReadFromFile and WriteToFile open this path. An empty path makes the stream constructor
    ''' throw, so the call ends in its error message box.
    ''' </summary>
    Private _FilePath As String
    Public Property FilePath() As String
        Get
            Return _FilePath
        End Get
        Set(ByVal value As String)
            _FilePath = value
        End Set
    End Property

    ''' <summary>
    ''' A new instance starts with an empty name and an empty path, so a caller must set FilePath
    ''' before reading or writing.
    ''' </summary>
    Public Sub New()
        Initial()
    End Sub

    ''' <summary>
    ''' Clears both strings. It can be called again to reset an instance before it is reused for a
    ''' different file.
    ''' </summary>
    Public Sub Initial()
        FileName = ""
        FilePath = ""
    End Sub
    ''' <summary>
    ''' Every line is tested against every known key. A matching key assigns field 1 through
    ''' implicit conversion to the target property's type, and unrecognised lines are skipped. Apart
    ''' from the numbered keys and the dimming profile, the order of lines does not matter.
    ''' </summary>
    Public Sub ReadFromFile()
        ' One counter is shared by the CLO Work Time, CLO Factor and Fade Time Interval keys. A
        ' numbered line matches only when its number equals index+1, so each numbered group must
        ' appear in ascending order from 1, as WriteToFile writes it.
        Dim index As Integer = 0
        Dim Temp As String = ""
        Dim Data() As String

        ' The comma is the only separator. Values must not contain commas, because only field 1 is
        ' kept: a client name "A, B" would read back as "A".
        Dim separators(0) As Char
        separators(0) = ","
        Dim sr As System.IO.StreamReader = Nothing
        Try
            ' The second argument turns off byte-order-mark detection, so the file is read with
            ' the reader's default encoding.
            sr = New System.IO.StreamReader(FilePath, False)
            'Read System data
            Do While sr.EndOfStream <> True
                Temp = sr.ReadLine
                ' StringSplitOptions.None keeps empty fields, so "AOC Enabled=,True," becomes
                ' {"AOC Enabled=", "True", ""}. A blank line gives {""}, which matches no key. A
                ' key line with no comma has no Data(1) and throws, which ends the read through
                ' the Catch.
                Data = Temp.Split(separators, StringSplitOptions.None)
                If Data(0) = "Client Name=" Then MainForm.cTempProject.ClientName = Data(1)
                If Data(0) = "Project Name=" Then MainForm.cTempProject.ProjectName = Data(1)

                If Data(0) = "AOC Enabled=" Then MainForm.cTempAOC.Enabled = Data(1)
                If Data(0) = "AOC Current Percent=" Then MainForm.cTempAOC.CurrentPercent = Data(1)
                If Data(0) = "AOC Current mA=" Then MainForm.cTempAOC.CurrentmA = Data(1)
                If Data(0) = "AOC SendCommand=" Then MainForm.cTempAOC.SendCommand = Data(1)

                If Data(0) = "CLO Enabled=" Then MainForm.cTempCLO.Enabled = Data(1)
                If Data(0) = "CLO Division=" Then MainForm.cTempCLO.Division = Data(1)
                ' The key is rebuilt from the counter each time. With index 0, only "CLO Work Time
                ' 1=" can match, and after it only "CLO Work Time 2=".
                If Data(0) = "CLO Work Time " & (index + 1).ToString & "=" Then
                    MainForm.cTempCLO.WorkTime(index) = Data(1)
                    ' Trace: indexes 0 to 14 step forward. At index 15, the sixteenth entry, 15 <=
                    ' 14 is false and the counter returns to 0. That reset is what lets "CLO
                    ' Factor 1=" match next.
                    If index <= 14 Then
                        index += 1
                    Else
                        index = 0
                    End If
                End If

                ' This uses the same counter and bound as the work times: sixteen factors are
                ' read, and after the sixteenth the counter resets to 0, ready for "Fade Time
                ' Interval 1=".
                If Data(0) = "CLO Factor " & (index + 1).ToString & "=" Then
                    MainForm.cTempCLO.CLOFactor(index) = Data(1)
                    If index <= 14 Then
                        index += 1
                    Else
                        index = 0
                    End If
                End If
                If Data(0) = "CLO SendCommand=" Then MainForm.cTempCLO.SendCommand = Data(1)

                ' The file holds the profile 1-based and the object holds it 0-based. For example,
                ' "Dimming Profile=,3," sets CurrentProfile to 2. A non-numeric value makes CInt
                ' throw and ends the read.
                If Data(0) = "Dimming Profile=" Then MainForm.cTempDimming.CurrentProfile = CInt(Data(1)) - 1
                ' The Level and Time lines fill only the slot chosen by the latest "Dimming
                ' Profile=" line, so that line must come before them.
                If Data(0) = "Level1=" Then MainForm.cTempDimming.LevelBar1(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Level2=" Then MainForm.cTempDimming.LevelBar2(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Level3=" Then MainForm.cTempDimming.LevelBar3(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Level4=" Then MainForm.cTempDimming.LevelBar4(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Level5=" Then MainForm.cTempDimming.LevelBar5(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Time1=" Then MainForm.cTempDimming.TimeBar1(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Time2=" Then MainForm.cTempDimming.TimeBar2(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Time3=" Then MainForm.cTempDimming.TimeBar3(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Time4=" Then MainForm.cTempDimming.TimeBar4(MainForm.cTempDimming.CurrentProfile) = Data(1)
                If Data(0) = "Level Stage=" Then MainForm.cTempDimming.LevelStage = Data(1)
                If Data(0) = "KeyinMidPoint=" Then MainForm.cTempDimming.KeyinMidPoint = Data(1)
                If Data(0) = "LearningOnTime=" Then MainForm.cTempDimming.LearningOnTime = Data(1)
                If Data(0) = "Dimming SendCommand=" Then MainForm.cTempDimming.SendCommand = Data(1)

                If Data(0) = "Midpoint ManuallyEnabled=" Then MainForm.cTempMidpointData.ManuallyEnabled = Data(1)
                If Data(0) = "ShiftMinutes=" Then MainForm.cTempMidpointData.ShiftMinutes = Data(1)
                If Data(0) = "CaculatorEnabled=" Then MainForm.cTempMidpointData.CaculatorEnabled = Data(1)
                If Data(0) = "TimeZoneUTC=" Then MainForm.cTempMidpointData.TimeZoneUTC = Data(1)
                If Data(0) = "LatitudeDegree=" Then MainForm.cTempMidpointData.LatitudeDegree = Data(1)
                If Data(0) = "LatitudeMinute=" Then MainForm.cTempMidpointData.LatitudeMinute = Data(1)
                If Data(0) = "LatitudeSecond=" Then MainForm.cTempMidpointData.LatitudeSecond = Data(1)
                If Data(0) = "LongitudeDegree=" Then MainForm.cTempMidpointData.LongitudeDegree = Data(1)
                If Data(0) = "LongitudeMinute=" Then MainForm.cTempMidpointData.LongitudeMinute = Data(1)
                If Data(0) = "LongitudeSecond=" Then MainForm.cTempMidpointData.LongitudeSecond = Data(1)
                If Data(0) = "FinalShiftMinutes=" Then MainForm.cTempMidpointData.FinalShiftMinutes = Data(1)

                If Data(0) = "Override Enabled=" Then MainForm.cTempOverride.Enabled = Data(1)
                If Data(0) = "Override SendCommand=" Then MainForm.cTempOverride.SendCommand = Data(1)

                If Data(0) = "Fade Time Enabled=" Then MainForm.cTempFadeTime.Enabled = Data(1)
                ' Fade time intervals use the shared counter, which sits at 0 here only if the CLO
                ' groups completed their resets.
                If Data(0) = "Fade Time Interval " & (index + 1).ToString & "=" Then
                    MainForm.cTempFadeTime.Interval(index) = Data(1)
                    ' Index 4 is the fifth interval. There 4 <= 3 is false and the counter resets,
                    ' which matches the five intervals WriteToFile writes.
                    If index <= 3 Then
                        index += 1
                    Else
                        index = 0
                    End If
                End If
                If Data(0) = "Fade Time SendCommand=" Then MainForm.cTempFadeTime.SendCommand = Data(1)

                If Data(0) = "LifeTime Enabled=" Then MainForm.cTempLifeTime.Enabled = Data(1)
                If Data(0) = "LifeTime WorkTime Enabled=" Then MainForm.cTempLifeTime.WorkTimeEnabled = Data(1)
                If Data(0) = "LifeTime WorkTime=" Then MainForm.cTempLifeTime.WorkTime = Data(1)
                If Data(0) = "LifeTime Warranty=" Then MainForm.cTempLifeTime.Warranty = Data(1)
                If Data(0) = "LifeTime Reset Enabled=" Then MainForm.cTempLifeTime.ResetEnabled = Data(1)
                If Data(0) = "LifeTime SendCommand=" Then MainForm.cTempLifeTime.SendCommand = Data(1)

                ' The key text and the property name differ here, so keep the key identical to the
                ' one WriteToFile writes.
                If Data(0) = "Operating Time Enabled=" Then MainForm.cTempOperatingTime.EOLAlertEnabled = Data(1)
                If Data(0) = "Operating Time Warranty=" Then MainForm.cTempOperatingTime.DriverWarranty = Data(1)
                If Data(0) = "Operating Time SendCommand=" Then MainForm.cTempOperatingTime.SendCommand = Data(1)

                If Data(0) = "Day Log Enabled=" Then MainForm.cTempDayLog.Enabled = Data(1)
                If Data(0) = "Day Log Initial Time=" Then MainForm.cTempDayLog.InitialTime = Data(1)
                If Data(0) = "Day Log SendCommand=" Then MainForm.cTempDayLog.SendCommand = Data(1)

            Loop
            sr.Close()
            FileClose(1)
        Catch
            ' The reader is closed on failure, but any cTemp values assigned before the failing
            ' line stay in place, so a failed read can leave partly loaded settings.
            If sr IsNot Nothing Then sr.Close()
            MsgBox("Read data error! Please recheck if the file is opening!", MsgBoxStyle.Critical, "Open File")
        End Try
    End Sub


    ''' <summary>
    ''' The values come from the live objects, not the cTemp copies that ReadFromFile fills. The
    ''' False argument overwrites any existing file instead of appending. Each value is written with
    ''' ToString, so a Boolean is written as "True" or "False" and converts back when read.
    ''' </summary>
    Public Sub WriteToFile()
        Dim Temp As String = ""
        Try
            Dim sw As New System.IO.StreamWriter(FilePath, False)
            'Samrt Timer Data
            sw.WriteLine("Client Name=," & MainForm.cProject.ClientName.ToString & ",")
            sw.WriteLine("Project Name=," & MainForm.cProject.ProjectName.ToString & ",")

            sw.WriteLine("AOC Enabled=," & MainForm.cAOC.Enabled.ToString & ",")
            sw.WriteLine("AOC Current Percent=," & MainForm.cAOC.CurrentPercent.ToString & ",")
            sw.WriteLine("AOC Current mA=," & MainForm.cAOC.CurrentmA.ToString & ",")
            sw.WriteLine("AOC SendCommand=," & MainForm.cAOC.SendCommand.ToString & ",")

            sw.WriteLine("CLO Enabled=," & MainForm.cCLO.Enabled.ToString & ",")
            sw.WriteLine("CLO Division=," & MainForm.cCLO.Division.ToString & ",")
            ' Keys are numbered 1 to 16 while the array is read at index-1 (0 to 15). The count of
            ' 16 must stay in step with the reader's index <= 14 bound.
            For index As Integer = 1 To 16
                sw.WriteLine("CLO Work Time " & index.ToString & "=," & MainForm.cCLO.WorkTime(index - 1).ToString & ",")
            Next
            ' The factors follow straight after all sixteen work times, which the reader's shared
            ' counter depends on.
            For index As Integer = 1 To 16
                sw.WriteLine("CLO Factor " & index.ToString & "=," & MainForm.cCLO.CLOFactor(index - 1).ToString & ",")
            Next
            sw.WriteLine("CLO SendCommand=," & MainForm.cCLO.SendCommand.ToString & ",")

            ' The profile is stored 1-based, and the reader subtracts 1 to recover CurrentProfile.
            sw.WriteLine("Dimming Profile=," & (MainForm.cDimming.CurrentProfile + 1).ToString & ",")
            ' Only the current profile's slot of each Level and Time array is saved. The other
            ' profiles' slots are not written.
            sw.WriteLine("Level1=," & MainForm.cDimming.LevelBar1(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Level2=," & MainForm.cDimming.LevelBar2(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Level3=," & MainForm.cDimming.LevelBar3(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Level4=," & MainForm.cDimming.LevelBar4(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Level5=," & MainForm.cDimming.LevelBar5(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Time1=," & MainForm.cDimming.TimeBar1(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Time2=," & MainForm.cDimming.TimeBar2(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Time3=," & MainForm.cDimming.TimeBar3(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Time4=," & MainForm.cDimming.TimeBar4(MainForm.cDimming.CurrentProfile).ToString & ",")
            sw.WriteLine("Level Stage=," & MainForm.cDimming.LevelStage.ToString & ",")
            sw.WriteLine("KeyinMidPoint=," & MainForm.cDimming.KeyinMidPoint.ToString & ",")
            sw.WriteLine("LearningOnTime=," & MainForm.cDimming.LearningOnTime.ToString & ",")
            sw.WriteLine("Dimming SendCommand=," & MainForm.cDimming.SendCommand.ToString & ",")

            sw.WriteLine("Midpoint ManuallyEnabled=," & MainForm.cMidpointData.ManuallyEnabled.ToString & ",")
            sw.WriteLine("ShiftMinutes=," & MainForm.cMidpointData.ShiftMinutes.ToString & ",")
            sw.WriteLine("CaculatorEnabled=," & MainForm.cMidpointData.CaculatorEnabled.ToString & ",")
            sw.WriteLine("TimeZoneUTC=," & MainForm.cMidpointData.TimeZoneUTC.ToString & ",")
            sw.WriteLine("LatitudeDegree=," & MainForm.cMidpointData.LatitudeDegree.ToString & ",")
            sw.WriteLine("LatitudeMinute=," & MainForm.cMidpointData.LatitudeMinute.ToString & ",")
            sw.WriteLine("LatitudeSecond=," & MainForm.cMidpointData.LatitudeSecond.ToString & ",")
            sw.WriteLine("LongitudeDegree=," & MainForm.cMidpointData.LongitudeDegree.ToString & ",")
            sw.WriteLine("LongitudeMinute=," & MainForm.cMidpointData.LongitudeMinute.ToString & ",")
            sw.WriteLine("LongitudeSecond=," & MainForm.cMidpointData.LongitudeSecond.ToString & ",")
            sw.WriteLine("FinalShiftMinutes=," & MainForm.cMidpointData.FinalShiftMinutes.ToString & ",")

            sw.WriteLine("Override Enabled=," & MainForm.cOverride.Enabled.ToString & ",")
            sw.WriteLine("Override SendCommand=," & MainForm.cOverride.SendCommand.ToString & ",")

            sw.WriteLine("Fade Time Enabled=," & MainForm.cFadeTime.Enabled.ToString & ",")
            ' Five intervals, keys 1 to 5 and array indexes 0 to 4, matching the reader's index <=
            ' 3 bound.
            For index As Integer = 1 To 5
                sw.WriteLine("Fade Time Interval " & index.ToString & "=," & MainForm.cFadeTime.Interval(index - 1).ToString & ",")
            Next
            sw.WriteLine("Fade Time SendCommand=," & MainForm.cFadeTime.SendCommand.ToString & ",")

            sw.WriteLine("LifeTime Enabled=," & MainForm.cLifeTime.Enabled.ToString & ",")
            sw.WriteLine("LifeTime WorkTime Enabled=," & MainForm.cLifeTime.WorkTimeEnabled.ToString & ",")
            sw.WriteLine("LifeTime WorkTime=," & MainForm.cLifeTime.WorkTime.ToString & ",")
            sw.WriteLine("LifeTime Warranty=," & MainForm.cLifeTime.Warranty.ToString & ",")
            sw.WriteLine("LifeTime Reset Enabled=," & MainForm.cLifeTime.ResetEnabled.ToString & ",")
            sw.WriteLine("LifeTime SendCommand=," & MainForm.cLifeTime.SendCommand.ToString & ",")

            sw.WriteLine("Operating Time Enabled=," & MainForm.cOperatingTime.EOLAlertEnabled.ToString & ",")
            sw.WriteLine("Operating Time Warranty=," & MainForm.cOperatingTime.DriverWarranty.ToString & ",")
            sw.WriteLine("Operating Time SendCommand=," & MainForm.cOperatingTime.SendCommand.ToString & ",")

            sw.WriteLine("Day Log Enabled=," & MainForm.cDayLog.Enabled.ToString & ",")
            sw.WriteLine("Day Log Initial Time=," & MainForm.cDayLog.InitialTime.ToString & ",")
            sw.WriteLine("Day Log SendCommand=," & MainForm.cDayLog.SendCommand.ToString & ",")
            ' Closing flushes the buffered lines to the file before the success message is shown.
            sw.Close()
            FileClose(1)
            ' This confirmation appears only when every write and the close have succeeded. Any
            ' exception jumps to the Catch instead.
            MsgBox("File Saved!", MsgBoxStyle.OkOnly, "Save file")
        Catch
            MsgBox("Write data error! Please recheck if the file is opening!", MsgBoxStyle.Critical, "Save File")
        End Try

    End Sub

End Class
