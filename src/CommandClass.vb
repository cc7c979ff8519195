''' <summary>
''' Builds fixed-layout command frames in a 19-byte WriteBuffer, alongside a ReadBuffer of the same
''' size; Initial creates both, and the constructor calls it. GetWriteReadCommandData handles query
''' commands, writing a 3-byte frame: the command byte followed by a two-byte checksum.
''' GetWriteSetCommandData fills all 19 bytes from settings objects held on MainForm, and on
''' DemoForm for one command, reading them at the moment of the call. Both builders end each frame
''' with GetCheckSum, the plain sum of every byte before the checksum, stored high byte first. An
''' unknown command byte leaves WriteBuffer untouched and shows an error box instead.
''' </summary>
Public Class CommandClass

    Private _ReadBuffer As Byte()
    ''' <summary>
    ''' Allocated as 19 zero bytes by Initial; no other method of this class reads or writes it.
    ''' </summary>
    Public Property ReadBuffer() As Byte()
        Get
            Return _ReadBuffer
        End Get
        Set(value As Byte())
            _ReadBuffer = value
        End Set
    End Property

    Private _WriteBuffer As Byte()
    ''' <summary>
    ''' The getter returns the array itself, and the setter may replace it. The builders write up to
    ''' index 18, so any array assigned here must hold at least 19 bytes.
    ''' </summary>
    Public Property WriteBuffer() As Byte()
        Get
            Return _WriteBuffer
        End Get
        Set(value As Byte())
            _WriteBuffer = value
        End Set
    End Property


    ''' <summary>
    ''' Initial must run before any builder indexes into WriteBuffer; without it the first
    ''' assignment would hit an unallocated array.
    ''' </summary>
    Public Sub New()

        Initial()

    End Sub


    Public Sub Initial()


        ' New Byte(18) has upper bound 18, which gives 19 elements and matches the largest frame.
        ' New arrays are assigned rather than cleared, so an array reference taken earlier from
        ' the properties keeps its old contents.
        ReadBuffer = New Byte(18) {0, 0, 0, 0, 0, _
                       0, 0, 0, 0, 0, _
                       0, 0, 0, 0, 0, _
                       0, 0, 0, 0}
        WriteBuffer = New Byte(18) {0, 0, 0, 0, 0, _
                       0, 0, 0, 0, 0, _
                       0, 0, 0, 0, 0, _
                       0, 0, 0, 0}

    End Sub

    Public Sub ShowCommandData()

    End Sub

    Public Sub GetReadCommandData(ByVal data() As Byte)



    End Sub


    ''' <summary>
    ''' For each recognised command the frame is three bytes. The checksum covers only byte 0, so it
    ''' equals the command value: &amp;H41 gives 41 00 41. Only bytes 0 to 2 are written, so bytes 3
    ''' to 18 keep whatever an earlier call left there. dataLength is ByVal, so the value assigned
    ''' in each case only sets the checksum span and is not seen by the caller.
    ''' </summary>
    Public Sub GetWriteReadCommandData(ByVal type As Byte, ByVal dataLength As Integer)

        Dim CheckSum As Integer

        Select Case (type)
            Case &H41 ' 'A' = Get Version
                dataLength = 3
                WriteBuffer(0) = &H41 ' 0
                ' dataLength - 2 = 1 is used as the exclusive end index, so only byte 0 is summed.
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                ' High byte first. With a single summed byte the total is at most 255, so this
                ' byte is always 0 for query frames.
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H42 ' 'B' = Get Percent
                dataLength = 3
                WriteBuffer(0) = &H42 ' 1
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H43 ' 'C' = Get Lumin
                dataLength = 3
                WriteBuffer(0) = &H43 '2
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H44 ' 'D' = Get KWatt
                dataLength = 3
                WriteBuffer(0) = &H44 '3
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H45 ' 'E' = Get KWhr
                dataLength = 3
                WriteBuffer(0) = &H45 '4
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H50 ' 'P' = Get CLO 
                dataLength = 3
                WriteBuffer(0) = &H50 '5
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H51 ' 'Q' = Collect Header (name card)
                dataLength = 3
                WriteBuffer(0) = &H51 '17
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H56 ' 'V'
                dataLength = 3
                WriteBuffer(0) = &H56
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H59 ' 'Y' = Get Current Profile Status
                dataLength = 3
                WriteBuffer(0) = &H59 '25
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H5A ' 'Z' = Get Fade Time 
                dataLength = 3
                WriteBuffer(0) = &H5A '26
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H5B ' '[' = Get Life Time
                dataLength = 3
                WriteBuffer(0) = &H5B '27
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H5C ' '\' = Get Operating Time
                dataLength = 3
                WriteBuffer(0) = &H5C '28
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select
            Case &H5D ' ']' = Get Day log
                dataLength = 3
                WriteBuffer(0) = &H5D '29
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(1) = (CheckSum >> 8)
                WriteBuffer(2) = CheckSum And &HFF
                Exit Select

            ' An unrecognised command writes nothing to WriteBuffer, so the buffer still holds the
            ' previous frame after the message box is dismissed.
            Case Else
                MsgBox("Upload from Device Error! Please recheck the connection!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Upload from Device Error")
                Exit Select

        End Select


    End Sub


    ''' <summary>
    ''' Byte 0 is the command, bytes 1 to 16 the payload, and bytes 17 and 18 the checksum of bytes
    ''' 0 to 16. Every recognised case writes all 19 positions, so no bytes from an earlier frame
    ''' survive. The settings objects must be populated before calling, because their values are
    ''' read directly rather than passed in.
    ''' </summary>
    Public Sub GetWriteSetCommandData(ByVal type As Byte, ByVal dataLength As Integer)

        Dim temp As Integer = 0
        Dim CheckSum As Integer

        Select Case (type)
            Case &H1 ' 
                'data format header :  [[ID]->0xC4] [[Profile Status]] [Profile Source] 00 00 3D 00 00 00 55 00 00 00 00 00 00 00 00 00 00 ; total 19 bytes
                dataLength = 19
                WriteBuffer(0) = &H1 ' 0
                ' Enabled flags are sent as &HF0 for true and &H0 for false, the same convention
                ' as the other flag bytes below. IIf returns Object, which is converted to Byte on
                ' assignment.
                WriteBuffer(1) = IIf(MainForm.cTempAOC.Enabled, &HF0, &H0)
                ' Masking with &HFF keeps only the low byte of the percent.
                WriteBuffer(2) = MainForm.cTempAOC.CurrentPercent And &HFF

                ' The buffer is shared with earlier frames and the checksum sums these bytes, so
                ' the unused payload is zeroed explicitly.
                For temp = 3 To 16
                    WriteBuffer(temp) = 0
                Next

                ' Summing indices 0 to 16 gives at most 17 × 255 = 4335 (&H10EF). The high byte
                ' stored next therefore never exceeds &H10, and both checksum bytes fit in a Byte.
                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF


            Case &H2 ' 
                'data format header :  [[ID]->0xC5] [[Profile Status]] [Profile Source] 00 00 3D 00 00 00 55 00 00 00 00 00 00 00 00 00 00 ; total 19 bytes
                dataLength = 19
                WriteBuffer(0) = &H2 ' 0
                WriteBuffer(1) = IIf(MainForm.cTempCLO.Enabled, &HF0, &H0)
                WriteBuffer(2) = MainForm.cTempCLO.Division And &HFF

                For temp = 3 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H3 ' Workingtime day 1 to 8
                '[[ID]->0xC5] 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 ; 19 bytes
                dataLength = 19
                WriteBuffer(0) = &H3 ' 0

                ' Each WorkTime entry becomes a big-endian pair: 1000 = &H03E8 gives bytes 03 E8.
                ' Entries 0 to 7 fill bytes 1 to 16 in order.
                WriteBuffer(1) = (MainForm.cTempCLO.WorkTime(0) >> 8) ' 1
                WriteBuffer(2) = MainForm.cTempCLO.WorkTime(0) And &HFF ' 2
                WriteBuffer(3) = (MainForm.cTempCLO.WorkTime(1) >> 8) ' 3
                WriteBuffer(4) = MainForm.cTempCLO.WorkTime(1) And &HFF ' 4
                WriteBuffer(5) = (MainForm.cTempCLO.WorkTime(2) >> 8) ' 5
                WriteBuffer(6) = MainForm.cTempCLO.WorkTime(2) And &HFF ' 6
                WriteBuffer(7) = (MainForm.cTempCLO.WorkTime(3) >> 8) ' 7
                WriteBuffer(8) = MainForm.cTempCLO.WorkTime(3) And &HFF ' 8
                WriteBuffer(9) = (MainForm.cTempCLO.WorkTime(4) >> 8) ' 9
                WriteBuffer(10) = MainForm.cTempCLO.WorkTime(4) And &HFF ' 10
                WriteBuffer(11) = (MainForm.cTempCLO.WorkTime(5) >> 8) ' 11
                WriteBuffer(12) = MainForm.cTempCLO.WorkTime(5) And &HFF ' 12
                WriteBuffer(13) = (MainForm.cTempCLO.WorkTime(6) >> 8) ' 13
                WriteBuffer(14) = MainForm.cTempCLO.WorkTime(6) And &HFF ' 14
                WriteBuffer(15) = (MainForm.cTempCLO.WorkTime(7) >> 8) ' 15
                WriteBuffer(16) = MainForm.cTempCLO.WorkTime(7) And &HFF ' 16

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H4 ' Workingtime day 9 to 15
                '[[ID]->0xC5] 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 ; 19 bytes
                dataLength = 19
                WriteBuffer(0) = &H4 ' 0

                ' Same packing as the previous command, continuing with WorkTime entries 8 to 15.
                WriteBuffer(1) = (MainForm.cTempCLO.WorkTime(8) >> 8) ' 1
                WriteBuffer(2) = MainForm.cTempCLO.WorkTime(8) And &HFF ' 2
                WriteBuffer(3) = (MainForm.cTempCLO.WorkTime(9) >> 8) ' 3
                WriteBuffer(4) = MainForm.cTempCLO.WorkTime(9) And &HFF ' 4
                WriteBuffer(5) = (MainForm.cTempCLO.WorkTime(10) >> 8) ' 5
                WriteBuffer(6) = MainForm.cTempCLO.WorkTime(10) And &HFF ' 6
                WriteBuffer(7) = (MainForm.cTempCLO.WorkTime(11) >> 8) ' 7
                WriteBuffer(8) = MainForm.cTempCLO.WorkTime(11) And &HFF ' 8
                WriteBuffer(9) = (MainForm.cTempCLO.WorkTime(12) >> 8) ' 9
                WriteBuffer(10) = MainForm.cTempCLO.WorkTime(12) And &HFF ' 10
                WriteBuffer(11) = (MainForm.cTempCLO.WorkTime(13) >> 8) ' 11
                WriteBuffer(12) = MainForm.cTempCLO.WorkTime(13) And &HFF ' 12
                WriteBuffer(13) = (MainForm.cTempCLO.WorkTime(14) >> 8) ' 13
                WriteBuffer(14) = MainForm.cTempCLO.WorkTime(14) And &HFF ' 14
                WriteBuffer(15) = (MainForm.cTempCLO.WorkTime(15) >> 8) ' 15
                WriteBuffer(16) = MainForm.cTempCLO.WorkTime(15) And &HFF ' 16

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H5 ' CLO Table
                dataLength = 19
                WriteBuffer(0) = &H5 ' 0                

                For temp = 1 To 16
                    ' temp - 1 maps payload byte 1 to CLOFactor(0), up to byte 16 to
                    ' CLOFactor(15). Only the low byte of each factor is sent.
                    WriteBuffer(temp) = MainForm.cTempCLO.CLOFactor(temp - 1) And &HFF
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF
            Case &H10 ' 0x10 Dimming Append 
                'data format: Transmit CMD (0x16=0x70=p) + profile number + level stage + learning  + midpoint shift
                dataLength = 19
                WriteBuffer(0) = &H10 ' 16
                ' The profile index is sent one higher, so CurrentProfile 0 goes out as 1.
                WriteBuffer(1) = (MainForm.cTempDimming.CurrentProfile + &H1) And &HFF ' 1
                WriteBuffer(2) = (MainForm.cTempDimming.LevelStage) And &HFF ' 2
                ' LearningOnTime is multiplied by &H3C (60) and sent big-endian: 5 becomes 300 =
                ' &H012C, giving bytes 01 2C.
                WriteBuffer(3) = ((MainForm.cTempDimming.LearningOnTime * &H3C) >> 8) ' 3
                WriteBuffer(4) = (MainForm.cTempDimming.LearningOnTime * &H3C) And &HFF ' 4
                ' Masking with 65280 (&HFF00) before shifting isolates the high byte.
                ' FinalShiftMinutes 90 gives bytes 00 5A.
                WriteBuffer(5) = (MainForm.cTempMidpointData.FinalShiftMinutes And 65280) >> 8 ' 5                 
                WriteBuffer(6) = MainForm.cTempMidpointData.FinalShiftMinutes And &HFF ' 6

                For temp = 7 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H11 ' 0x11 Dimming Append 
                'data format header: 00 00 73(timebar1) 2CH(timebar2) 64H(timebar3) 64H(timebar4) 64H(timebar5) 03 02 01 46 00 3C FF 00
                dataLength = 19
                WriteBuffer(0) = &H11 ' 17
                ' In VB subtraction binds tighter than >>, so this is the high byte of TimeBar1
                ' minus TimeBarMin1: 120 - 5 = 115 gives bytes 00 73. Every time bar, minimum and
                ' level bar in this frame is indexed by CurrentProfile.
                WriteBuffer(1) = (MainForm.cTempDimming.TimeBar1(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin1(MainForm.cTempDimming.CurrentProfile) >> 8)
                WriteBuffer(2) = (MainForm.cTempDimming.TimeBar1(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin1(MainForm.cTempDimming.CurrentProfile)) And &HFF
                WriteBuffer(3) = (MainForm.cTempDimming.TimeBar2(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin2(MainForm.cTempDimming.CurrentProfile) >> 8)
                WriteBuffer(4) = (MainForm.cTempDimming.TimeBar2(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin2(MainForm.cTempDimming.CurrentProfile)) And &HFF
                WriteBuffer(5) = (MainForm.cTempDimming.TimeBar3(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin3(MainForm.cTempDimming.CurrentProfile) >> 8)
                WriteBuffer(6) = (MainForm.cTempDimming.TimeBar3(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin3(MainForm.cTempDimming.CurrentProfile)) And &HFF
                WriteBuffer(7) = (MainForm.cTempDimming.TimeBar4(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin4(MainForm.cTempDimming.CurrentProfile) >> 8)
                WriteBuffer(8) = (MainForm.cTempDimming.TimeBar4(MainForm.cTempDimming.CurrentProfile) - MainForm.cTempDimming.TimeBarMin4(MainForm.cTempDimming.CurrentProfile)) And &HFF
                ' Level bars take one byte each, truncated to the low 8 bits.
                WriteBuffer(9) = MainForm.cTempDimming.LevelBar1(MainForm.cTempDimming.CurrentProfile) And &HFF ' 1
                WriteBuffer(10) = MainForm.cTempDimming.LevelBar2(MainForm.cTempDimming.CurrentProfile) And &HFF ' 1
                WriteBuffer(11) = MainForm.cTempDimming.LevelBar3(MainForm.cTempDimming.CurrentProfile) And &HFF ' 1
                WriteBuffer(12) = MainForm.cTempDimming.LevelBar4(MainForm.cTempDimming.CurrentProfile) And &HFF ' 1
                WriteBuffer(13) = MainForm.cTempDimming.LevelBar5(MainForm.cTempDimming.CurrentProfile) And &HFF ' 1
                WriteBuffer(14) = &H0 ' Plus Time 1
                WriteBuffer(15) = &H0 ' Plus Time 2
                WriteBuffer(16) = &H0 ' Plust Time 3

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H16 ' 
                'data format header : 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 + Checksum
                dataLength = 19
                WriteBuffer(0) = &H16 ' 22

                For temp = 0 To 4
                    ' For interval temp the pair lands at bytes 2*temp+1 and 2*temp+2; temp 2
                    ' writes bytes 5 and 6. The five intervals thus fill bytes 1 to 10, high byte
                    ' first.
                    WriteBuffer(2 * temp + 1) = (MainForm.cTempFadeTime.Interval(temp) >> 8)
                    WriteBuffer(2 * temp + 2) = MainForm.cTempFadeTime.Interval(temp) And &HFF
                Next

                ' Starts at 11 because the loop above ends at byte 10.
                For temp = 11 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H19 ' 
                'data format header : B5 00 00 00 00 00 00 03 00 00 00 00 00 00 00 00 00 00 + Checksum
                dataLength = 19
                WriteBuffer(0) = &H19 '34
                ' Layout is a flag, then a big-endian 16-bit value, then another flag with its
                ' 16-bit value, then a final flag at byte 7.
                WriteBuffer(1) = IIf(MainForm.cTempLifeTime.WorkTimeEnabled, &HF0, &H0)
                WriteBuffer(2) = MainForm.cTempLifeTime.WorkTime >> 8
                WriteBuffer(3) = MainForm.cTempLifeTime.WorkTime And &HFF
                WriteBuffer(4) = IIf(MainForm.cTempLifeTime.Enabled, &HF0, &H0)
                WriteBuffer(5) = MainForm.cTempLifeTime.Warranty >> 8
                WriteBuffer(6) = MainForm.cTempLifeTime.Warranty And &HFF
                WriteBuffer(7) = IIf(MainForm.cTempLifeTime.ResetEnabled, &HF0, &H0)

                For temp = 8 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H1A ' 
                'data format header : 1A 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 + Checksum
                dataLength = 19
                WriteBuffer(0) = &H1A '35
                WriteBuffer(1) = 0 ' 
                WriteBuffer(2) = 0 ' 
                WriteBuffer(3) = 0 ' 
                ' Bytes 1 to 3 are sent as zero; only the alert flag and the big-endian driver
                ' warranty carry data.
                WriteBuffer(4) = IIf(MainForm.cTempOperatingTime.EOLAlertEnabled, &HF0, &H0)
                WriteBuffer(5) = MainForm.cTempOperatingTime.DriverWarranty >> 8
                WriteBuffer(6) = MainForm.cTempOperatingTime.DriverWarranty And &HFF
                For temp = 7 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H1B ' 
                dataLength = 19
                WriteBuffer(0) = &H1B '0x1B 
                ' When enabled, bytes 1 and 2 carry the fixed pair &H44 &H46; when disabled both
                ' are zero. The InitialTime that follows is sent either way.
                If MainForm.cTempDayLog.Enabled = True Then

                    WriteBuffer(1) = &H44 ' "D"
                    WriteBuffer(2) = &H46 ' "F"
                Else

                    WriteBuffer(1) = 0
                    WriteBuffer(2) = 0

                End If

                WriteBuffer(3) = MainForm.cTempDayLog.InitialTime >> 8
                WriteBuffer(4) = MainForm.cTempDayLog.InitialTime And &HFF

                For temp = 5 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF


            Case &H1C ' 0x1C Dimming Append 
                'data format header : Transmit CMD, F0 = enable, 00 = not enable
                dataLength = 19
                WriteBuffer(0) = &H1C ' 28
                ' Only this flag byte carries data; bytes 2 to 16 are zeroed.
                WriteBuffer(1) = IIf(MainForm.cTempOverride.Enabled, &HF0, &H0)

                For temp = 2 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF

            Case &H3F ' 0x3F Demo
                'data format header :  [[ID]->0xC5] [[Profile Status]] [Profile Source] 00 00 3D 00 00 00 55 00 00 00 00 00 00 00 00 00 00 ; total 19 bytes
                dataLength = 19
                WriteBuffer(0) = &H3F ' 63
                ' Bytes 1 and 2 are fixed values, followed by the low byte of DemoForm.CurrentLv.
                WriteBuffer(1) = &H44
                WriteBuffer(2) = &H4D
                WriteBuffer(3) = DemoForm.CurrentLv And &HFF
                For temp = 4 To 16
                    WriteBuffer(temp) = 0
                Next

                CheckSum = GetCheckSum(WriteBuffer, 0, dataLength - 2)
                WriteBuffer(17) = (CheckSum >> 8)
                WriteBuffer(18) = CheckSum And &HFF


            ' An unknown command leaves WriteBuffer as it was and only shows the error box.
            Case Else
                MsgBox("Download to Device Error! Please recheck the connection!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Download to Device Error")
                Exit Select


        End Select

    End Sub
    ''' <summary>
    ''' Sums data_buf from startByte up to but not including index length, so length acts as an end
    ''' index rather than a count. The two agree only when startByte is 0, as in every call here.
    ''' Bytes are added into an Integer, so the sum does not wrap at 255. With no As clause the
    ''' return type is Object, and callers rely on implicit conversion back to Integer. If length is
    ''' not above startByte the loop does not run and 0 is returned.
    ''' </summary>
    Private Function GetCheckSum(ByVal data_buf() As Byte, ByVal startByte As Integer, ByVal length As Integer)

        Dim temp As Integer = 0
        Dim i As Integer = 0

        For i = startByte To length - 1
            temp += data_buf(i)
        Next
        Return temp

    End Function


End Class
