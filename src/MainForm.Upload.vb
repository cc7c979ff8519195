' Reads a connected device's stored settings over a serial port, one request at a time, and then
' hands the values to LoadDataToObjects. ReadCommand_Click resets the serial buffers, the progress
' form and the counters, then starts ReadTimer at the AOCSetting step. After that, ticks alternate
' between two kinds of work. A send tick writes one 3-byte request and switches to ReCheckStep. A
' check tick validates the reply, stores its fields in the cTemp objects or on-screen text boxes,
' and moves on or retries. poll_step, retryPollStep, nextPollStep, ComReTryCnt and sendingCommand
' carry that sequence between ticks, and MidpointDataClass holds the midpoint settings that one
' reply overwrites.
Imports System.Resources
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Request codes, also used as poll_step values, so one Select Case both picks the request to
    ''' send and decodes the reply to it. A reply is decoded by subtracting &amp;H80 from its
    ''' command byte and matching the result against these codes. ReCheckStep and SendStop serve
    ''' only as poll_step states: ReCheckStep checks the last reply and SendStop ends the sequence.
    ''' </summary>
    Public Enum ReadCommandTypeEnum As Integer
        AOCSetting = &H41
        CLOSetting1 = &H42
        CLOSetting2 = &H43
        CLOSetting3 = &H44
        CLOSetting4 = &H45
        DimmingProfile1 = &H50
        DimmingProfile2 = &H51
        FadeTime = &H56
        LifeTime = &H59
        OperatingTime = &H5A
        WorkingTime = &H5B
        DayLog = &H5C
        Override = &H5D
        ReCheckStep = &H61

        SendStop = &HFF
    End Enum

    ''' <summary>
    ''' Codes for writing settings. For AOCSetting through OperatingTime the read code above is this
    ''' value plus &amp;H40, for example &amp;H01 and &amp;H41. DayLog, Override and ReCheckStep do
    ''' not follow that offset, so one table cannot be derived from the other by arithmetic.
    ''' WorkingTime has only a read code and DimmingDemo only a write code.
    ''' </summary>
    Public Enum WriteCommandTypeEnum As Integer
        AOCSetting = &H1
        CLOSetting1 = &H2
        CLOSetting2 = &H3
        CLOSetting3 = &H4
        CLOSetting4 = &H5
        DimmingProfile1 = &H10
        DimmingProfile2 = &H11
        FadeTime = &H16
        LifeTime = &H19
        OperatingTime = &H1A
        DayLog = &H1B
        Override = &H1C
        ReCheckStep = &H31
        DimmingDemo = &H3F
        SendStop = &HFF
    End Enum

    ''' <summary>
    ''' Shared by every step; ReadTimer_Tick ends the upload with an error message when this port is
    ''' not open.
    ''' </summary>
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort

    ''' <summary>
    ''' Advances the upload by one step per tick. The timer is switched off on entry and switched
    ''' back on only by the send and check branches, which restarts its interval. So each check runs
    ''' one full interval after its send, and that interval is all the time a device has to answer.
    ''' The SendStop, Case Else, closed-port and exception paths leave the timer off, which ends the
    ''' upload.
    ''' </summary>
    Private Sub ReadTimer_Tick(sender As Object, e As EventArgs) Handles ReadTimer.Tick
        ' Counts failures found during one check; any nonzero value means the step is resent or
        ' given up.
        Dim retry_flag As Integer = 0
        ' Index of the reply's command byte in recv_data. 0 means no header was found, which
        ' cannot be confused with a match because the search starts at index 2.
        Dim temp_point As Integer = 0
        Dim sum As Integer = 0
        Dim i As Integer
        Dim TempData As Short
        Dim j As Integer

        Try
            If (SerialPort1.IsOpen) Then
                ReadTimer.Enabled = False
                Select Case poll_step
                    ' Each send step builds a 3-byte request and writes it. It records itself as
                    ' the step to repeat and the following step as the one to go to, then leaves
                    ' the next tick to ReCheckStep. The chain of nextPollStep values fixes the
                    ' order: AOCSetting, CLOSetting1 to 4, DimmingProfile1 and 2, FadeTime,
                    ' LifeTime, OperatingTime, WorkingTime, DayLog, Override. That is 13 steps,
                    ' the value given to totalCommandCount.
                    Case ReadCommandTypeEnum.AOCSetting ' 65
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.AOCSetting, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)

                        retryPollStep = ReadCommandTypeEnum.AOCSetting
                        nextPollStep = ReadCommandTypeEnum.CLOSetting1
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        ' Counts each step once: on a resend ComReTryCnt is already at least 1, so
                        ' the counter and the bar stay where they were.
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        ' VB "/" divides as floating point, and the result is rounded when stored
                        ' in Value. For example, 1 / 13 * 100 = 7.69 becomes 8. Retries do not add
                        ' to sendingCommand.
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting1  '66
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting1, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.CLOSetting1
                        nextPollStep = ReadCommandTypeEnum.CLOSetting2
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting2  '67
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting2, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.CLOSetting2
                        nextPollStep = ReadCommandTypeEnum.CLOSetting3
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting3 '68
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting3, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.CLOSetting3
                        nextPollStep = ReadCommandTypeEnum.CLOSetting4
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting4 '69
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting4, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.CLOSetting4
                        nextPollStep = ReadCommandTypeEnum.DimmingProfile1
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.DimmingProfile1 '80
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.DimmingProfile1, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.DimmingProfile1
                        nextPollStep = ReadCommandTypeEnum.DimmingProfile2
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub
                    ' Must run after DimmingProfile1, because this reply is stored at the profile
                    ' index that the DimmingProfile1 reply sets.
                    Case ReadCommandTypeEnum.DimmingProfile2 '81
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.DimmingProfile2, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.DimmingProfile2
                        nextPollStep = ReadCommandTypeEnum.FadeTime
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.FadeTime    '86
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.FadeTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.FadeTime
                        nextPollStep = ReadCommandTypeEnum.LifeTime
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.LifeTime    '89
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.LifeTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.LifeTime
                        nextPollStep = ReadCommandTypeEnum.OperatingTime
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.OperatingTime   '90
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.OperatingTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.OperatingTime
                        nextPollStep = ReadCommandTypeEnum.WorkingTime
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.WorkingTime '91
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.WorkingTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.WorkingTime
                        nextPollStep = ReadCommandTypeEnum.DayLog
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.DayLog  '92
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.DayLog, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        retryPollStep = ReadCommandTypeEnum.DayLog
                        nextPollStep = ReadCommandTypeEnum.Override
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        If ComReTryCnt = 0 Then sendingCommand += 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    ' Last step of the sequence; its nextPollStep is SendStop.
                    Case ReadCommandTypeEnum.Override    '93
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.Override, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)

                        retryPollStep = ReadCommandTypeEnum.Override
                        nextPollStep = ReadCommandTypeEnum.SendStop
                        poll_step = ReadCommandTypeEnum.ReCheckStep
                        ' Forces the count to the total and the bar to 100 rather than counting
                        ' one more. As a result, the completion test in SendStop holds once this
                        ' step has been sent, whatever the earlier steps returned.
                        sendingCommand = totalCommandCount
                        COMProgressForm.ProgressBar1.Value = 100
                        ReadTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.ReCheckStep
                        ' Fewer than 20 or more than 59 waiting bytes count as a failure.
                        ' Otherwise up to 38 bytes are read into recv_data, so that array must
                        ' hold at least 38 bytes.
                        len_data = SerialPort1.BytesToRead
                        If (len_data > 19 And len_data < 60) Then
                            SerialPort1.Read(recv_data, 0, 19 * 2)                  '一般為11 * 2 = 22 + 1 + 9 + 6
                            ' Looks for the reply header with its command byte at index 2 to 6.
                            ' The header is two bytes equal to the second and third request bytes,
                            ' followed by the first request byte plus 128. For a request &H41, b1,
                            ' b2 the reply must contain b1, b2, &HC1. The first match wins. With
                            ' the header at index 6 at the latest, the checksum bytes at
                            ' temp_point + 17 and + 18 reach index 24, well inside the 38 bytes
                            ' read.
                            For i = 2 To 6

                                If (recv_data(i) = cCommand.WriteBuffer(0) + 128 And recv_data(i - 2) = cCommand.WriteBuffer(1) And recv_data(i - 1) = cCommand.WriteBuffer(2) AndAlso temp_point = 0) Then
                                    temp_point = i
                                    Exit For
                                End If
                            Next
                            If temp_point <> 0 Then
                                ' The checksum is the plain sum of the command byte and the 16
                                ' bytes after it. It is compared with a big-endian 16-bit value in
                                ' the next two bytes. Example: a sum of 564 (&H234) must be
                                ' followed by &H02 then &H34. The sum is at most 17 × 255 = 4335,
                                ' so its high byte always fits in one byte.
                                sum = RxCheckSum(recv_data, temp_point)
                                If ((sum >> 8 <> recv_data(temp_point + 17)) Or ((sum And &HFF) <> recv_data(temp_point + 18))) Then
                                    retry_flag += 1
                                End If
                            Else
                                retry_flag += 1
                            End If
                        Else
                            retry_flag += 1
                        End If
                        ' A nonzero retry_flag converts to True. Each step is sent at most four
                        ' times: the first send plus up to three resends. Each resend first
                        ' discards unread input so stale bytes are not matched. When the third
                        ' resend also fails, ReadErrorMessage is set, the counter is cleared and
                        ' the sequence moves on, leaving that step's stored values as they were.
                        If (retry_flag) Then                                            ' CheckSum or Length er
                            If ComReTryCnt < 3 Then
                                ComReTryCnt += 1                                    ' next again try to read that step
                                SerialPort1.DiscardInBuffer()
                                poll_step = retryPollStep
                            Else                                                    ' > 3 Time Retry step
                                ReadErrorMessage = True
                                ComReTryCnt = 0
                                poll_step = nextPollStep
                            End If
                        Else                                ' data Good
                            ' The input buffer is not discarded on success, so any bytes beyond
                            ' the 38 read stay waiting for the next check.
                            readingFile = True
                            ComReTryCnt = 0
                            poll_step = nextPollStep

                            ' The reply's command byte minus &H80 picks the decoder, and the data
                            ' bytes start at temp_point + 1. Multi-byte values are big-endian, and
                            ' the first byte goes through CInt before the shift. That matters
                            ' because VB masks a Byte shift count to 3 bits, so a Byte shifted by
                            ' 8 would not move. Example: &H01, &H2C gives 256 + 44 = 300.
                            Select Case recv_data(temp_point) - &H80
                                Case ReadCommandTypeEnum.AOCSetting 'AOC &H41 ' 65
                                    cTempAOC.Enabled = recv_data(temp_point + 1)
                                    cTempAOC.CurrentPercent = recv_data(temp_point + 2)

                                Case ReadCommandTypeEnum.CLOSetting1 'CLO1 &H42 ' 66
                                    cTempCLO.Enabled = recv_data(temp_point + 1)
                                    cTempCLO.Division = recv_data(temp_point + 2)

                                Case ReadCommandTypeEnum.CLOSetting2 'CLO2 &H43 ' 67
                                    ' The 16 data bytes become eight words, WorkTime(0) to (7);
                                    ' CLOSetting3 fills WorkTime(8) to (15) with the same layout.
                                    For i = 0 To 7
                                        cTempCLO.WorkTime(i) = (CInt(recv_data(temp_point + (2 * i) + 1)) << 8) _
                                                        + recv_data(temp_point + (2 * i) + 2)
                                    Next

                                Case ReadCommandTypeEnum.CLOSetting3 'CLO3 &H44 ' 68
                                    For i = 0 To 7
                                        cTempCLO.WorkTime(i + 8) = (CInt(recv_data(temp_point + (2 * i) + 1)) << 8) + recv_data(temp_point + (2 * i) + 2)
                                    Next

                                Case ReadCommandTypeEnum.CLOSetting4 'CLO4 &H45 ' 69
                                    ' One byte per factor: 16 factors taken from temp_point + 1 to
                                    ' + 16.
                                    For i = 0 To 15
                                        cTempCLO.CLOFactor(i) = recv_data(temp_point + i + 1)
                                    Next

                                    'DimmingProfile1
                                Case ReadCommandTypeEnum.DimmingProfile1  ' 80 '0x50
                                    ' The device's profile number is stored one lower and used as
                                    ' an array index below; a 1 from the device becomes index 0.
                                    cTempDimming.CurrentProfile = recv_data(temp_point + 1) - 1
                                    cTempDimming.LevelStage = recv_data(temp_point + 2)
                                    ' A word in the reply divided by 60 with floating-point
                                    ' division; for example, 5400 gives 90. Whether a fraction
                                    ' survives depends on the property's type.
                                    cTempDimming.LearningOnTime = ((CInt(recv_data(temp_point + 3)) << 8) + recv_data(temp_point + 4)) / 60
                                    ' Builds a hex string from the two bytes: the first without
                                    ' padding, the second padded to two digits. So &H01, &H0A give
                                    ' "&H10A", which is 266, the same as the big-endian word of
                                    ' those bytes.
                                    TempData = Val("&H" & Hex(recv_data(temp_point + 5)) & Hex(recv_data(temp_point + 6)).PadLeft(2, "0"c))
                                    cTempDimming.MidNight = TempData

                                    ' The uploaded value replaces the midpoint settings: it
                                    ' becomes both the shift and the final shift, and manual mode
                                    ' is switched on. The calculator is switched off, and time
                                    ' zone, daylight saving and location are cleared. These match
                                    ' what Initial sets, apart from the two shift values.
                                    cTempMidpointData.FinalShiftMinutes = TempData
                                    cTempMidpointData.ManuallyEnabled = True
                                    cTempMidpointData.ShiftMinutes = cTempMidpointData.FinalShiftMinutes
                                    cTempMidpointData.CaculatorEnabled = False
                                    cTempMidpointData.TimeZoneUTC = 0
                                    cTempMidpointData.DayLightSaving = False
                                    cTempMidpointData.LatitudeDegree = 0
                                    cTempMidpointData.LatitudeMinute = 0
                                    cTempMidpointData.LatitudeSecond = 0
                                    cTempMidpointData.LongitudeDegree = 0
                                    cTempMidpointData.LongitudeMinute = 0
                                    cTempMidpointData.LongitudeSecond = 0

                                    'DimmingProfile2
                                Case ReadCommandTypeEnum.DimmingProfile2  ' 81 0x51
                                    ' We assume the first data have add min 

                                    cTempDimming.TimeBar1(cTempDimming.CurrentProfile) = (CInt(recv_data(temp_point + 1)) << 8) + recv_data(temp_point + 2)
                                    ' Each of the four time words gets that profile's TimeBarMin
                                    ' added to it, so the stored bar is the device value plus the
                                    ' minimum. The five LevelBar bytes at + 9 to + 13 are stored
                                    ' without change.
                                    cTempDimming.TimeBar1(cTempDimming.CurrentProfile) += cTempDimming.TimeBarMin1(cTempDimming.CurrentProfile)
                                    cTempDimming.TimeBar2(cTempDimming.CurrentProfile) = (CInt(recv_data(temp_point + 3)) << 8) + recv_data(temp_point + 4)
                                    cTempDimming.TimeBar2(cTempDimming.CurrentProfile) += cTempDimming.TimeBarMin2(cTempDimming.CurrentProfile)
                                    cTempDimming.TimeBar3(cTempDimming.CurrentProfile) = (CInt(recv_data(temp_point + 5)) << 8) + recv_data(temp_point + 6)
                                    cTempDimming.TimeBar3(cTempDimming.CurrentProfile) += cTempDimming.TimeBarMin3(cTempDimming.CurrentProfile)
                                    cTempDimming.TimeBar4(cTempDimming.CurrentProfile) = (CInt(recv_data(temp_point + 7)) << 8) + recv_data(temp_point + 8)
                                    cTempDimming.TimeBar4(cTempDimming.CurrentProfile) += cTempDimming.TimeBarMin4(cTempDimming.CurrentProfile)

                                    cTempDimming.LevelBar1(cTempDimming.CurrentProfile) = recv_data(temp_point + 9)
                                    cTempDimming.LevelBar2(cTempDimming.CurrentProfile) = recv_data(temp_point + 10)
                                    cTempDimming.LevelBar3(cTempDimming.CurrentProfile) = recv_data(temp_point + 11)
                                    cTempDimming.LevelBar4(cTempDimming.CurrentProfile) = recv_data(temp_point + 12)
                                    cTempDimming.LevelBar5(cTempDimming.CurrentProfile) = recv_data(temp_point + 13)

                                Case ReadCommandTypeEnum.FadeTime      'Fade Time '0x56 ' 86
                                    ' Five big-endian words from + 1 to + 10 fill Interval(0) to
                                    ' (4).
                                    For j = 0 To 4
                                        cTempFadeTime.Interval(j) = (CInt(recv_data(temp_point + (2 * j) + 1)) << 8) _
                                                        + recv_data(temp_point + (2 * j) + 2)
                                    Next

                                Case ReadCommandTypeEnum.LifeTime      'Life time '0x59 ' 89
                                    ' Byte + 1 of this reply is not read; the work time word
                                    ' starts at + 2 and is also shown in TextBox9. The
                                    ' OperatingTime reply below uses the same layout.
                                    cTempLifeTime.WorkTime = (CInt(recv_data(temp_point + 2)) << 8) + recv_data(temp_point + 3)
                                    TextBox9.Text = cTempLifeTime.WorkTime.ToString
                                    cTempLifeTime.Enabled = recv_data(temp_point + 4)
                                    cTempLifeTime.Warranty = (CInt(recv_data(temp_point + 5)) << 8) + recv_data(temp_point + 6)

                                Case ReadCommandTypeEnum.OperatingTime     'Operating/Eol '0x5A ' 90
                                    cTempOperatingTime.WorkDuration = (CInt(recv_data(temp_point + 2)) << 8) + recv_data(temp_point + 3)
                                    cTempOperatingTime.EOLAlertEnabled = recv_data(temp_point + 4)
                                    cTempOperatingTime.DriverWarranty = (CInt(recv_data(temp_point + 5)) << 8) + recv_data(temp_point + 6)

                                Case ReadCommandTypeEnum.WorkingTime       'Working time '0x5B ' 91
                                    ' Bytes + 3 and + 4 of this reply are not used, nor the over-voltage
                                    ' word at + 7 and + 8: the work duration comes from OperatingTime.
                                    ' The Integer is converted to text on assignment.
                                    TextBox11.Text = (CInt(recv_data(temp_point + 1)) << 8) + recv_data(temp_point + 2) ' WorkOverCurrent
                                    TextBox12.Text = (CInt(recv_data(temp_point + 5)) << 8) + recv_data(temp_point + 6) ' WorkOverTemp

                                Case ReadCommandTypeEnum.DayLog         'Day Log '0x5C ' 92
                                    ' Eight big-endian words, from + 1 to + 16, each shown as text
                                    ' in its own box.
                                    DayLog_TextBox1.Text = (CInt(recv_data(temp_point + 1)) << 8) + recv_data(temp_point + 2)      'OCR
                                    DayLog_TextBox2.Text = (CInt(recv_data(temp_point + 3)) << 8) + recv_data(temp_point + 4)      'OTR 
                                    DayLog_TextBox3.Text = (CInt(recv_data(temp_point + 5)) << 8) + recv_data(temp_point + 6)      ' ODR
                                    DayLog_TextBox4.Text = (CInt(recv_data(temp_point + 7)) << 8) + recv_data(temp_point + 8)      ' OACR
                                    DayLog_TextBox5.Text = (CInt(recv_data(temp_point + 9)) << 8) + recv_data(temp_point + 10)      ' ECR1
                                    DayLog_TextBox6.Text = (CInt(recv_data(temp_point + 11)) << 8) + recv_data(temp_point + 12)      ' ECR2
                                    DayLog_TextBox7.Text = (CInt(recv_data(temp_point + 13)) << 8) + recv_data(temp_point + 14)      ' ECR3
                                    DayLog_TextBox8.Text = (CInt(recv_data(temp_point + 15)) << 8) + recv_data(temp_point + 16)      ' ECR4

                                Case ReadCommandTypeEnum.Override 'Override'0x5D ' 93
                                    ' This reply carries only the enable flag at + 1.
                                    cTempOverride.Enabled = recv_data(temp_point + 1)
                            End Select
                        End If
                        ' Every check outcome re-enables the timer, so the next tick sends either
                        ' the retry or the next step.
                        ReadTimer.Enabled = True
                        Exit Sub

                    ' Reached after all 13 steps have run, so a step that failed is reported here
                    ' once, at the end, rather than when it failed. Because Override set
                    ' sendingCommand to totalCommandCount, LoadDataToObjects(True) then takes the
                    ' collected values and readingFile is cleared.
                    Case ReadCommandTypeEnum.SendStop
                        ReadTimer.Enabled = False
                        If ReadErrorMessage = True Then
                            ReadErrorMessage = False
                            COMProgressForm.Close()
                            MsgBox("Upload from Device Error! Please recheck the connection!", MsgBoxStyle.Critical, "Upload from Device Error")
                        End If
                        If (sendingCommand = totalCommandCount) Then
                            LoadDataToObjects(True)

                            readingFile = False
                            COMProgressForm.COMProgress_Label.Text = "Update Completed!"
                            COMProgressForm.Close_Button.Visible = True
                        End If

                    ' A poll_step value outside the table stops the upload without a message.
                    Case Else
                        ReadTimer.Enabled = False
                End Select

            Else
                ' Closed port: the upload stops with an error. poll_step is left where it was, and
                ' ReadCommand_Click sets it again on the next start.
                ReadTimer.Enabled = False
                COMProgressForm.Close()
                MsgBox("Upload from Device Error! Please recheck the connection!", MsgBoxStyle.Critical, "Upload from Device Error")
            End If
        Catch ex As Exception
            ' Any exception, for example from the serial read or from an index past the end of
            ' recv_data, ends the upload the same way as a closed port.
            ReadTimer.Enabled = False
            COMProgressForm.Close()
            MsgBox("Upload from Device Error! Please recheck the connection!", MsgBoxStyle.Critical, "Upload from Device Error")

            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Adds data_len bytes starting at index 0 and returns the full total, with no reduction to a
    ''' byte. The return type is Object because none is declared. Example: &amp;H41, &amp;H00,
    ''' &amp;H05 gives 70; a data_len of 0 gives 0.
    ''' </summary>
    Function TxCheckSum(ByVal data_buf() As Byte, ByVal data_len As Integer)
        Dim sum As Integer = 0
        Dim loop_p As Integer

        For loop_p = 0 To data_len - 1
            sum += data_buf(loop_p)
        Next
        TxCheckSum = sum
    End Function

    ''' <summary>
    ''' Here the second argument is a start index, not a length: the 17 bytes from data_len to
    ''' data_len + 16 are summed. In ReadTimer_Tick those are the command byte and its 16 data
    ''' bytes. Example: a start of 2 sums indices 2 to 18, so data_buf must reach at least index 18.
    ''' </summary>
    Function RxCheckSum(ByVal data_buf() As Byte, ByVal data_len As Integer)
        Dim sum As Integer = 0
        Dim loop_p As Integer

        For loop_p = data_len To data_len + 16
            sum += data_buf(loop_p)
        Next
        RxCheckSum = sum
    End Function

    ''' <summary>
    ''' Starts an upload from the first step. Both serial buffers are cleared so that leftover bytes
    ''' are not taken for a reply. ReadErrorMessage is cleared so only failures from this run are
    ''' reported.
    ''' </summary>
    Private Sub ReadCommand_Click(sender As Object, e As EventArgs) Handles ReadCommand.Click, ReadToolStripMenuItem.Click
        ReadTimer.Enabled = True
        ReadErrorMessage = False
        poll_step = ReadCommandTypeEnum.AOCSetting
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()

        COMProgressForm.Show()
        COMProgressForm.Text = "Update to PC"
        COMProgressForm.COMProgress_Label.Text = "Data Updating..."
        COMProgressForm.ProgressBar1.Value = 0
        COMProgressForm.Close_Button.Visible = False

        ' 13 is the number of send steps from AOCSetting to Override. Adding or removing a step
        ' means changing this count too, or the progress bar and the completion test will not
        ' match.
        sendingCommand = 0
        totalCommandCount = 13
    End Sub

End Class

' MidpointDataClass
Public Class MidpointDataClass

    ''' <summary>
    ''' Backing fields for the midpoint settings; after a DimmingProfile1 reply, ReadTimer_Tick sets
    ''' every one of them through the properties below.
    ''' </summary>
    Private _ManuallyEnabled As Boolean
    Private _ShiftMinutes As Integer
    Private _CaculatorEnabled As Boolean
    Private _TimeZoneUTC As Integer
    Private _LatitudeDegree As Integer
    Private _LatitudeMinute As Integer
    Private _LatitudeSecond As Integer
    Private _LongitudeDegree As Integer
    Private _LongitudeMinute As Integer
    Private _LongitudeSecond As Integer
    Private _FinalShiftMinutes As Integer
    Private _DayLightSaving As Boolean
    Public Property ManuallyEnabled() As Boolean
        Get
            Return _ManuallyEnabled
        End Get
        Set(value As Boolean)
            _ManuallyEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Kept separate from FinalShiftMinutes; the upload gives both the same device value.
    ''' </summary>
    Public Property ShiftMinutes() As Integer
        Get
            Return _ShiftMinutes
        End Get
        Set(value As Integer)
            _ShiftMinutes = value
        End Set
    End Property
    ''' <summary>
    ''' Goes with the time zone and location fields below; the upload switches it off and sets those
    ''' fields to 0.
    ''' </summary>
    Public Property CaculatorEnabled() As Boolean
        Get
            Return _CaculatorEnabled
        End Get
        Set(value As Boolean)
            _CaculatorEnabled = value
        End Set
    End Property
    Public Property TimeZoneUTC() As Integer
        Get
            Return _TimeZoneUTC
        End Get
        Set(value As Integer)
            _TimeZoneUTC = value
        End Set
    End Property
    Public Property LatitudeDegree() As Integer
        Get
            Return _LatitudeDegree
        End Get
        Set(value As Integer)
            _LatitudeDegree = value
        End Set
    End Property
    Public Property LatitudeMinute() As Integer
        Get
            Return _LatitudeMinute
        End Get
        Set(value As Integer)
            _LatitudeMinute = value
        End Set
    End Property
    Public Property LatitudeSecond() As Integer
        Get
            Return _LatitudeSecond
        End Get
        Set(value As Integer)
            _LatitudeSecond = value
        End Set
    End Property

    Public Property LongitudeDegree() As Integer
        Get
            Return _LongitudeDegree
        End Get
        Set(value As Integer)
            _LongitudeDegree = value
        End Set
    End Property
    Public Property LongitudeMinute() As Integer
        Get
            Return _LongitudeMinute
        End Get
        Set(value As Integer)
            _LongitudeMinute = value
        End Set
    End Property
    Public Property LongitudeSecond() As Integer
        Get
            Return _LongitudeSecond
        End Get
        Set(value As Integer)
            _LongitudeSecond = value
        End Set
    End Property
    Public Property FinalShiftMinutes() As Integer
        Get
            Return _FinalShiftMinutes
        End Get
        Set(value As Integer)
            _FinalShiftMinutes = value
        End Set
    End Property
    Public Property DayLightSaving() As Boolean
        Get
            Return _DayLightSaving
        End Get
        Set(value As Boolean)
            _DayLightSaving = value
        End Set
    End Property

    ''' <summary>
    ''' New instances start with the defaults from Initial.
    ''' </summary>
    Public Sub New()
        Initial()
    End Sub

    ''' <summary>
    ''' Defaults: manual mode on, calculator and daylight saving off, every number 0. Calling it
    ''' again resets an existing instance to the same state.
    ''' </summary>
    Public Sub Initial()
        ManuallyEnabled = True
        ShiftMinutes = 0
        CaculatorEnabled = False
        TimeZoneUTC = 0
        LatitudeDegree = 0
        LatitudeMinute = 0
        LatitudeSecond = 0
        LongitudeDegree = 0
        LongitudeMinute = 0
        LongitudeSecond = 0
        FinalShiftMinutes = 0
        DayLightSaving = False
    End Sub

    ''' <summary>
    ''' Compares its two arguments field by field and does not look at Me. It returns True, as an
    ''' Object since no return type is declared, when any of the twelve fields differ. Or evaluates
    ''' every comparison, so both arguments must be non-null. A field added to the class must also
    ''' be added here, in Read and in Write.
    ''' </summary>
    Public Function IsModified(ByVal current As MidpointDataClass, ByVal tempMidpointData As MidpointDataClass)
        If (current.ManuallyEnabled <> tempMidpointData.ManuallyEnabled) Or
            (current.ShiftMinutes <> tempMidpointData.ShiftMinutes) Or
            (current.CaculatorEnabled <> tempMidpointData.CaculatorEnabled) Or
            (current.TimeZoneUTC <> tempMidpointData.TimeZoneUTC) Or
            (current.LatitudeDegree <> tempMidpointData.LatitudeDegree) Or
            (current.LatitudeMinute <> tempMidpointData.LatitudeMinute) Or
            (current.LatitudeSecond <> tempMidpointData.LatitudeSecond) Or
            (current.LongitudeDegree <> tempMidpointData.LongitudeDegree) Or
            (current.LongitudeMinute <> tempMidpointData.LongitudeMinute) Or
            (current.LongitudeSecond <> tempMidpointData.LongitudeSecond) Or
            (current.FinalShiftMinutes <> tempMidpointData.FinalShiftMinutes) Or
            (current.DayLightSaving <> tempMidpointData.DayLightSaving) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Copies all twelve fields from this instance into current; Write copies in the other
    ''' direction.
    ''' </summary>
    Public Sub Read(ByVal current As MidpointDataClass)
        current.ManuallyEnabled = Me.ManuallyEnabled
        current.ShiftMinutes = Me.ShiftMinutes
        current.CaculatorEnabled = Me.CaculatorEnabled
        current.TimeZoneUTC = Me.TimeZoneUTC
        current.LatitudeDegree = Me.LatitudeDegree
        current.LatitudeMinute = Me.LatitudeMinute
        current.LatitudeSecond = Me.LatitudeSecond
        current.LongitudeDegree = Me.LongitudeDegree
        current.LongitudeMinute = Me.LongitudeMinute
        current.LongitudeSecond = Me.LongitudeSecond
        current.FinalShiftMinutes = Me.FinalShiftMinutes
        current.DayLightSaving = Me.DayLightSaving
    End Sub
    ''' <summary>
    ''' Copies all twelve fields from current into this instance; afterwards IsModified(Me, current)
    ''' returns False.
    ''' </summary>
    Public Sub Write(ByVal current As MidpointDataClass)
        Me.ManuallyEnabled = current.ManuallyEnabled
        Me.ShiftMinutes = current.ShiftMinutes
        Me.CaculatorEnabled = current.CaculatorEnabled
        Me.TimeZoneUTC = current.TimeZoneUTC
        Me.LatitudeDegree = current.LatitudeDegree
        Me.LatitudeMinute = current.LatitudeMinute
        Me.LatitudeSecond = current.LatitudeSecond
        Me.LongitudeDegree = current.LongitudeDegree
        Me.LongitudeMinute = current.LongitudeMinute
        Me.LongitudeSecond = current.LongitudeSecond
        Me.FinalShiftMinutes = current.FinalShiftMinutes
        Me.DayLightSaving = current.DayLightSaving
    End Sub


End Class
