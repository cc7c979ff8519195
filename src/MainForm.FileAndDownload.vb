Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts every cTemp object into the controls, after an upload from the device or after a file
    ''' is opened. A file's values also become the saved state, so closing asks only about later
    ''' changes; values from the device stay unsaved until Save.
    ''' </summary>
    Private Sub LoadDataToObjects(ByVal fromDevice As Boolean)
        ' The AOC handlers rewrite cTempAOC as each box changes, so its values are taken first.
        Dim currentPercent As Integer = cTempAOC.CurrentPercent
        Dim currentmA As Integer = cTempAOC.CurrentmA

        TextBox1.Text = cTempProject.ClientName
        TextBox2.Text = cTempProject.ProjectName

        CheckBox5.Checked = cTempAOC.Enabled
        TextBox3.Text = IIf(currentmA = 0, "N/A", currentmA)
        TextBox4.Text = currentPercent
        Send_Checkbox1.Checked = cTempAOC.SendCommand

        ' The CLO handlers stand still while readingFile is set, so the stored table is shown as
        ' it is instead of the default ramp.
        readingFile = True
        CheckBox14.Checked = cTempCLO.Enabled
        CheckBox3.Checked = cTempCLO.Enabled
        ComboBox2.Enabled = cTempCLO.Enabled
        DataGridView1.Enabled = cTempCLO.Enabled
        ComboBox2.SelectedIndex = cTempCLO.Division - 2
        ' Mono begins an edit as rows are added to the shown grid; left open, the clear throws.
        DataGridView1.CancelEdit()
        DataGridView1.CurrentCell = Nothing
        DataGridView1.Rows.Clear()
        For i As Integer = 0 To cTempCLO.Division - 1
            DataGridView1.Rows.Add(cTempCLO.WorkTime(i), cTempCLO.CLOFactor(i))
        Next i
        DataGridView1.ClearSelection()
        DataGridView1.CancelEdit()
        readingFile = False
        Send_Checkbox2.Checked = cTempCLO.SendCommand
        Call DrawCLOCurve()

        Call LoadDimmingDataToObjects(cTempDimming)
        Call LoadOverrideDataToObjects(cTempOverride)
        Call LoadFadeTimeDataToObjects(cTempFadeTime)
        Call LoadLifeTimeDataToObjects(cTempLifeTime)
        Call LoadDriverOperatingTimeDataToObjects(cTempOperatingTime)
        Call LoadDayLogDataToObjects(cTempDayLog)
        Call LoadMidpointDatatoObjects(cTempMidpointData)

        If Not fromDevice Then
            Call OverrideData()
        End If
    End Sub

    ''' <summary>
    ''' Fills the dimming controls. ComboBox1 index = LevelStage - 2, so a stage of 2 selects index
    ''' 0. LearningOnTime is 1-based against a 0-based index.
    ''' </summary>
    Private Sub LoadDimmingDataToObjects(ByVal dimmingClass As DimmingClass)

        Button2.Text = dimmingClass.ProfileName(dimmingClass.CurrentProfile)
        TextBox8.Text = dimmingClass.ProfileName(dimmingClass.CurrentProfile)
        ComboBox1.SelectedIndex = dimmingClass.LevelStage - 2
        ProfileSel = dimmingClass.CurrentProfile
        LearningOnTime_ComboBox.SelectedIndex = dimmingClass.LearningOnTime - 1
        ' The midpoint shift button and label are shown only for profile 2. Profiles 0 and 1 hide
        ' them, and any other value leaves them unchanged.
        If dimmingClass.CurrentProfile = 0 Then

            BT_Midpoint.Visible = False
            MidpointShift_Label.Visible = False

        End If
        If dimmingClass.CurrentProfile = 1 Then

            BT_Midpoint.Visible = False
            MidpointShift_Label.Visible = False

        End If
        If dimmingClass.CurrentProfile = 2 Then

            BT_Midpoint.Visible = True
            MidpointShift_Label.Visible = True

        End If
        LearningOnTime_ComboBox.SelectedIndex = dimmingClass.LearningOnTime - 1
        Send_Checkbox3.Checked = dimmingClass.SendCommand
        ' The bars and profile parameters are loaded before draw_curve, so the curve reflects the
        ' values just loaded.
        Call InitialLevelAndTimeBars()
        Call LoadProfileParameters(dimmingClass.CurrentProfile)
        Call draw_curve()

    End Sub
    Private Sub LoadOverrideDataToObjects(ByVal overrideClass As OverrideClass)

        CheckBox16.Checked = overrideClass.Enabled
        Send_Checkbox4.Checked = overrideClass.SendCommand

    End Sub
    ''' <summary>
    ''' TextBox7 copies ComboBox1.Text, so this has to run after LoadDimmingDataToObjects has set
    ''' ComboBox1. TrackBar.Value throws if an interval is outside the bar's Minimum to Maximum.
    ''' </summary>
    Private Sub LoadFadeTimeDataToObjects(ByVal fadeTime As FadeTimeClass)
        CheckBox18.Checked = fadeTime.Enabled
        CheckBox7.Checked = fadeTime.Enabled
        TextBox7.Text = ComboBox1.Text
        TrackBar2.Value = fadeTime.Interval(0)
        TrackBar3.Value = fadeTime.Interval(1)
        TrackBar4.Value = fadeTime.Interval(2)
        TrackBar5.Value = fadeTime.Interval(3)
        TrackBar6.Value = fadeTime.Interval(4)
        Send_Checkbox5.Checked = fadeTime.SendCommand

        ' The grid and all five fade bars are editable only while fade time is enabled.
        DataGridView2.Enabled = fadeTime.Enabled
        TrackBar2.Enabled = fadeTime.Enabled
        TrackBar3.Enabled = fadeTime.Enabled
        TrackBar4.Enabled = fadeTime.Enabled
        TrackBar5.Enabled = fadeTime.Enabled
        TrackBar6.Enabled = fadeTime.Enabled
    End Sub

    Private Sub LoadLifeTimeDataToObjects(ByVal lifeTimeClass As LifeTimeClass)

        CheckBox2.Checked = lifeTimeClass.Enabled
        Lifetime_LEDWorkTime_CheckBox.Checked = lifeTimeClass.WorkTimeEnabled
        TextBox9.Text = lifeTimeClass.WorkTime.ToString
        CheckBox9.Checked = lifeTimeClass.ResetEnabled
        TextBox13.Text = lifeTimeClass.Warranty.ToString
        Send_Checkbox6.Checked = lifeTimeClass.SendCommand

    End Sub

    Private Sub LoadDriverOperatingTimeDataToObjects(ByVal operatingTimeClass As OperatingTimeClass)

        TextBox16.Text = operatingTimeClass.WorkDuration.ToString
        TextBox15.Text = operatingTimeClass.DriverWarranty.ToString
        CheckBox11.Checked = operatingTimeClass.EOLAlertEnabled
        OperatingDownload_Checkbox.Checked = operatingTimeClass.SendCommand

    End Sub

    ''' <summary>
    ''' NumericUpDown.Value throws if InitialTime is outside the control's Minimum to Maximum.
    ''' </summary>
    Private Sub LoadDayLogDataToObjects(ByVal dayLogClass As DayLogClass)

        DayLogInitialEnabled_CheckBox.Checked = dayLogClass.Enabled
        DayLogInitialTime_NumericUpDown.Value = dayLogClass.InitialTime
        DayLogDownload_CheckBox.Checked = dayLogClass.SendCommand

    End Sub
    ''' <summary>
    ''' Fills the controls on MidpointShiftDialog. Each NumericUpDown throws if the stored value is
    ''' outside its Minimum to Maximum, so the dialog limits must cover every value that can be
    ''' loaded.
    ''' </summary>
    Public Sub LoadMidpointDatatoObjects(ByVal midpointDataClass As MidpointDataClass)

        With MidpointShiftDialog
            .EnableTimeShiftKeyin_Checkbox.Checked = midpointDataClass.ManuallyEnabled
            .InputMidShift_NumericUpDown.Value = midpointDataClass.ShiftMinutes
            .EnableTimeShiftByUTC_Checkbox.Checked = midpointDataClass.CaculatorEnabled
            .TimeZone_NumericUpDown.Value = midpointDataClass.TimeZoneUTC
            .LatitudeDegree_NumericUpDown.Value = midpointDataClass.LatitudeDegree
            .LatitudeMinute_NumericUpDown.Value = midpointDataClass.LatitudeMinute
            .LatitudeSecond_NumericUpDown.Value = midpointDataClass.LatitudeSecond
            .LongitudeDegree_NumericUpDown.Value = midpointDataClass.LongitudeDegree
            .LongitudeMinute_NumericUpDown.Value = midpointDataClass.LongitudeMinute
            .LongitudeSecond_NumericUpDown.Value = midpointDataClass.LongitudeSecond
            .DayLightSaving_CheckBox.Checked = midpointDataClass.DayLightSaving
        End With

    End Sub

    ''' <summary>
    ''' Once a file name has been chosen, later saves write to it without showing the dialog. Timer1
    ''' is paused for the save and restarted afterwards.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, ToolSave.Click

        SaveFileDialog1.Filter = "Smart Timer Dimming file(*.csv)|*.csv"
        SaveFileDialog1.Title = "Save File"
        SaveFileDialog1.DefaultExt = ".csv"
        Timer1.Enabled = False
        ' The file path is set and the objects are paired before WriteToFile in both branches.
        If SaveFileDialog1.FileName <> "" Then

            cFileHandle.FilePath = SaveFileDialog1.FileName
            Call OverrideData()
            cFileHandle.WriteToFile()

        ElseIf SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Try

                Call OverrideData()
                cFileHandle.FilePath = SaveFileDialog1.FileName
                cFileHandle.WriteToFile()

            Catch ex As Exception

            End Try

        End If
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads a saved file into the temp settings and shows them on every tab. Timer1 is paused for
    ''' the read as Save pauses it.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, ToolOpen.Click

        OpenFileDialog1.Filter = "Smart Timer Dimming file(*.csv)|*.csv"
        OpenFileDialog1.Title = "Open File"
        OpenFileDialog1.DefaultExt = ".csv"
        Timer1.Enabled = False

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            cFileHandle.FilePath = OpenFileDialog1.FileName
            cFileHandle.ReadFromFile()
            Call LoadDataToObjects(False)

        End If
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Always asks for a file name. The chosen name is then reused by later plain saves.
    ''' </summary>
    Private Sub AsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsSave.Click
        SaveFileDialog1.Filter = "Smart Timer Dimming file(*.csv)|*.csv"
        SaveFileDialog1.Title = "Save File"
        SaveFileDialog1.DefaultExt = ".csv"
        Timer1.Enabled = False

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            cFileHandle.FilePath = SaveFileDialog1.FileName
            Call OverrideData()
            cFileHandle.WriteToFile()

        End If
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Pairs each settings object with its temp copy, the same pairs that MainForm_Closing
    ''' compares. It has to run before WriteToFile.
    ''' </summary>
    Private Sub OverrideData()

        cProject.Write(cTempProject)

        cAOC.Write(cTempAOC)

        cCLO.Write(cTempCLO)

        cOverride.Write(cTempOverride)

        cDimming.Write(cTempDimming)

        cFadeTime.Write(cTempFadeTime)

        cLifeTime.Write(cTempLifeTime)

        cOperatingTime.Write(cTempOperatingTime)

        cDayLog.Write(cTempDayLog)

        cMidpointData.Write(cTempMidpointData)

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Or does not short-circuit, so every IsModified comparison runs. Choosing Cancel keeps the
    ''' form open. OK closes without saving.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If cProject.IsModified(cProject, cTempProject) Or cAOC.IsModified(cAOC, cTempAOC) Or _
            cCLO.IsModified(cCLO, cTempCLO) Or cOverride.IsModified(cOverride, cTempOverride) Or _
            cDimming.IsModified(cDimming, cTempDimming) Or cFadeTime.IsModified(cFadeTime, cTempFadeTime) Or _
            cLifeTime.IsModified(cLifeTime, cTempLifeTime) Or cOperatingTime.IsModified(cOperatingTime, cTempOperatingTime) Or _
            cDayLog.IsModified(cDayLog, cTempDayLog) Or cMidpointData.IsModified(cMidpointData, cTempMidpointData) Then

            If MessageBox.Show("Some data have been modified! Would you close this program?", "Confirm Dialog", _
                    MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                e.Cancel = True
            End If

        End If

    End Sub

    Private Sub Send_Checkbox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_Checkbox1.CheckedChanged

        cTempAOC.SendCommand = Send_Checkbox1.Checked  'change the data into the temp class
    End Sub

    Private Sub Send_Checkbox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_Checkbox2.CheckedChanged

        cTempCLO.SendCommand = Send_Checkbox2.Checked  'change the data into the temp class
    End Sub

    Private Sub Send_Checkbox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_Checkbox3.CheckedChanged

        cTempDimming.SendCommand = Send_Checkbox3.Checked  'change the data into the temp class
    End Sub

    Private Sub Send_Checkbox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_Checkbox4.CheckedChanged

        cTempOverride.SendCommand = Send_Checkbox4.Checked  'change the data into the temp class
    End Sub

    Private Sub Send_Checkbox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_Checkbox5.CheckedChanged

        cTempFadeTime.SendCommand = Send_Checkbox5.Checked  'change the data into the temp class
    End Sub

    Private Sub Send_Checkbox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_Checkbox6.CheckedChanged

        cTempLifeTime.SendCommand = Send_Checkbox6.Checked  'change the data into the temp class

    End Sub


    Private Sub OperatingDownload_Checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OperatingDownload_Checkbox.CheckedChanged

        cTempOperatingTime.SendCommand = OperatingDownload_Checkbox.Checked  'change the data into the temp class

    End Sub

    Private Sub DayLogDownload_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayLogDownload_CheckBox.CheckedChanged

        cTempDayLog.SendCommand = DayLogDownload_CheckBox.Checked  'change the data into the temp class

    End Sub

    Private Sub LearningOnTime_ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearningOnTime_ComboBox.SelectedIndexChanged

        ' The stored value is 1-based: index 0 to 6 maps to 1 to 7.
        cTempDimming.LearningOnTime = LearningOnTime_ComboBox.SelectedIndex + 1   'change the data into the temp class

    End Sub

    Private Sub LearningOnTime_ComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LearningOnTime_ComboBox.TextChanged
        Try

            ' Clamps typed text to the item range 1 to 7: "9" selects index 6, "0" or non-numeric
            ' text selects index 0, and "3" selects index 2. Setting SelectedIndex raises
            ' SelectedIndexChanged, which stores the value in cTempDimming.
            LearningOnTime_ComboBox.SelectedIndex = IIf(Val(LearningOnTime_ComboBox.Text) > 7, 6, IIf(Val(LearningOnTime_ComboBox.Text) < 1, 0, Val(LearningOnTime_ComboBox.Text) - 1))

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Starts a download at the AOC step. The first tick only arrives after this handler returns, so the
    ''' resets below are done before the state machine runs.
    ''' </summary>
    Private Sub WriteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteCommand.Click, WriteToolStripMenuItem.Click
        WriteTimer.Enabled = True
        WriteErrorMessage = False
        poll_step = WriteCommandTypeEnum.AOCSetting
        ' Drop bytes left from earlier traffic so they are not mistaken for a reply in ReCheckStep.
        SerialPort1.DiscardInBuffer()   'Clear the data of in/out buffer
        SerialPort1.DiscardOutBuffer()
        COMProgressForm.Show()
        COMProgressForm.Text = "Download to Device"
        COMProgressForm.COMProgress_Label.Text = "Data Downloading..."
        'Initialise display of progress form
        COMProgressForm.ProgressBar1.Value = 0
        ' The Close button is shown again only when SendStop reports completion.
        COMProgressForm.Close_Button.Visible = False
        sendingCommand = 0
        ' Denominator for the progress bar. The Override step sets sendingCommand to this value, which is
        ' how completion is detected.
        totalCommandCount = 11   'total transmit commands
    End Sub

    ''' <summary>
    ''' Polls the port state to keep the connect/disconnect controls in step with it. Read and Write
    ''' are enabled only while the port is open and neither ReadTimer nor WriteTimer is running, so
    ''' a second transfer cannot start during one.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try
            If SerialPort1.IsOpen = True Then

                Connect_Button.Enabled = False
                ConnectorToolStripMenuItem.Enabled = False
                DisConnect_Button.Enabled = True
                DisConnectorToolStripMenuItem.Enabled = True

            Else
                Connect_Button.Enabled = True
                ConnectorToolStripMenuItem.Enabled = True
                DisConnect_Button.Enabled = False
                DisConnectorToolStripMenuItem.Enabled = False
                ReadCommand.Enabled = False
                ReadToolStripMenuItem.Enabled = False
                WriteCommand.Enabled = False
                WriteToolStripMenuItem.Enabled = False

            End If


            If SerialPort1.IsOpen = True Then

                If (WriteTimer.Enabled = False And ReadTimer.Enabled = False) Then

                    ReadCommand.Enabled = True
                    ReadToolStripMenuItem.Enabled = True
                    WriteCommand.Enabled = True
                    WriteToolStripMenuItem.Enabled = True

                Else
                    ReadCommand.Enabled = False
                    ReadToolStripMenuItem.Enabled = False
                    WriteCommand.Enabled = False
                    WriteToolStripMenuItem.Enabled = False

                End If

            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Download state machine driven by WriteTimer. Each group has a send step (its
    ''' WriteCommandTypeEnum value) that writes a 19-byte set command, then a readback step (the
    ''' ReadCommandTypeEnum value of the same name) that asks the device for the group's data, then
    ''' ReCheckStep, which checks the reply and either retries or goes on. SendStop ends the run.
    ''' Every branch turns WriteTimer off on entry and back on before leaving, so the next step runs
    ''' on the next tick. Leaving it off ends the download.
    ''' </summary>
    Private Sub WriteTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteTimer.Tick
        Dim error_status As Integer
        Dim find_start As Integer
        Dim i As Integer
        Dim checksum As Integer

        error_status = 0
        find_start = 0

        Try


            If (SerialPort1.IsOpen = True) Then
                WriteTimer.Enabled = False
                Select Case poll_step
                    Case WriteCommandTypeEnum.AOCSetting 'Send AOC command
                        If cTempAOC.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.AOCSetting, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            ' Keep a copy of the set command. The readback step refills
                            ' cCommand.WriteBuffer with the 3-byte read request, and ReCheckStep
                            ' compares the reply against this copy.
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19)    'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.AOCSetting
                        Else
                            poll_step = WriteCommandTypeEnum.CLOSetting1
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        ' Progress is counted per send step, whether or not the group is enabled,
                        ' and a retried send is not counted again. For example, after the third
                        ' step, 3 / 11 * 100 = 27.27, which becomes 27 when stored in the Integer
                        ' Value.
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    ' Clear stale input before the read request so ReCheckStep only parses this reply.
                    ' retryPollStep is where a failed check returns to. nextPollStep is where a
                    ' passed check, or one that has run out of retries, continues.
                    Case ReadCommandTypeEnum.AOCSetting 'Receive AOC command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.AOCSetting, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.AOCSetting 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.CLOSetting1
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case WriteCommandTypeEnum.CLOSetting1 'Send CLO command
                        If cTempCLO.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.CLOSetting1, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.CLOSetting1
                        Else
                            poll_step = WriteCommandTypeEnum.CLOSetting2
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting1 'Receive CLO command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting1, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.CLOSetting1 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.CLOSetting2
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case WriteCommandTypeEnum.CLOSetting2 'Send CLO command
                        If cTempCLO.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.CLOSetting2, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.CLOSetting2
                        Else
                            poll_step = WriteCommandTypeEnum.CLOSetting3
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting2 'Receive CLO command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting2, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.CLOSetting2 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.CLOSetting3
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub
                    Case WriteCommandTypeEnum.CLOSetting3 'Send CLO command
                        If cTempCLO.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.CLOSetting3, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.CLOSetting3
                        Else
                            poll_step = WriteCommandTypeEnum.CLOSetting4
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub
                    Case ReadCommandTypeEnum.CLOSetting3 'Receive CLO command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting3, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.CLOSetting3 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.CLOSetting4
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub
                    Case WriteCommandTypeEnum.CLOSetting4 'Send CLO command
                        If cTempCLO.SendCommand = True Then
                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.CLOSetting4, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.CLOSetting4
                        Else
                            poll_step = WriteCommandTypeEnum.DimmingProfile1
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.CLOSetting4 'Receive CLO command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.CLOSetting4, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.CLOSetting4 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.DimmingProfile1
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub
                    Case WriteCommandTypeEnum.DimmingProfile1 'Send Dimming command
                        If cTempDimming.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.DimmingProfile1, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.DimmingProfile1
                        Else
                            poll_step = WriteCommandTypeEnum.DimmingProfile2
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.DimmingProfile1 'Receive Dimming command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.DimmingProfile1, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.DimmingProfile1 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.DimmingProfile2
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case WriteCommandTypeEnum.DimmingProfile2 'Send Dimming command
                        If cTempDimming.SendCommand = True Then
                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.DimmingProfile2, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.DimmingProfile2
                        Else
                            poll_step = WriteCommandTypeEnum.FadeTime
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.DimmingProfile2 'Receive Dimming command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.DimmingProfile2, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.DimmingProfile2
                        nextPollStep = WriteCommandTypeEnum.FadeTime
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True

                        Exit Sub

                    Case WriteCommandTypeEnum.FadeTime 'Send FadeTime command
                        If cTempFadeTime.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.FadeTime, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.FadeTime
                        Else
                            poll_step = WriteCommandTypeEnum.LifeTime
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.FadeTime 'Receive FadeTime command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.FadeTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.FadeTime
                        nextPollStep = WriteCommandTypeEnum.LifeTime
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case WriteCommandTypeEnum.LifeTime 'Send LifeTime command
                        If cTempLifeTime.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.LifeTime, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19)    'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.LifeTime
                        Else
                            poll_step = WriteCommandTypeEnum.OperatingTime
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.LifeTime 'Receive LifeTime command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.LifeTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.LifeTime 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.OperatingTime
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case WriteCommandTypeEnum.OperatingTime 'Send DriverOperatingTime command
                        If cTempOperatingTime.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.OperatingTime, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19)    'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.OperatingTime
                        Else
                            poll_step = WriteCommandTypeEnum.DayLog
                        End If
                        If ComReTryCnt = 0 Then sendingCommand = sendingCommand + 1
                        COMProgressForm.ProgressBar1.Value = sendingCommand / totalCommandCount * 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.OperatingTime 'Receive DriverOperatingTime command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.OperatingTime, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.OperatingTime 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.DayLog
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub


                    Case WriteCommandTypeEnum.DayLog 'Send DayLog command
                        If cTempDayLog.SendCommand = True Then

                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.DayLog, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19)    'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.DayLog
                        Else
                            poll_step = WriteCommandTypeEnum.Override
                        End If
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.DayLog 'Receive DayLog command respond
                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.DayLog, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.DayLog 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.Override
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case WriteCommandTypeEnum.Override 'Send Manual Override time command
                        If cTempOverride.SendCommand = True Then
                            len_data = 19
                            cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.Override, len_data)
                            SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                            Array.Copy(cCommand.WriteBuffer, write_buf, 19) 'copy the bytes into temp buffer 
                            poll_step = ReadCommandTypeEnum.Override
                        Else
                            poll_step = WriteCommandTypeEnum.SendStop


                        End If
                        ' Last group. Progress is forced to full here, and SendStop compares
                        ' sendingCommand with totalCommandCount before showing "Download
                        ' Completed!".
                        sendingCommand = totalCommandCount
                        COMProgressForm.ProgressBar1.Value = 100
                        WriteTimer.Enabled = True
                        Exit Sub

                    Case ReadCommandTypeEnum.Override 'Receive Manual Override time command respond

                        SerialPort1.DiscardInBuffer()
                        len_data = 3
                        cCommand.GetWriteReadCommandData(ReadCommandTypeEnum.Override, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)        'Send 3 bytes for read the specific group data
                        retryPollStep = WriteCommandTypeEnum.Override 'for command retry to send
                        nextPollStep = WriteCommandTypeEnum.SendStop
                        poll_step = WriteCommandTypeEnum.ReCheckStep
                        WriteTimer.Enabled = True

                        Exit Sub


                    Case WriteCommandTypeEnum.DimmingDemo 'Trigger timer reset
                        len_data = 19
                        cCommand.GetWriteSetCommandData(WriteCommandTypeEnum.DimmingDemo, len_data)
                        SerialPort1.Write(cCommand.WriteBuffer, 0, len_data)
                        poll_step = WriteCommandTypeEnum.SendStop
                        WriteTimer.Enabled = True
                        Exit Sub

                    ' Checks the readback reply. cCommand.WriteBuffer still holds the 3-byte read
                    ' request here, and write_buf holds the 19-byte set command that was sent
                    ' before it.
                    Case WriteCommandTypeEnum.ReCheckStep 'Search the packet start and check.
                        len_data = SerialPort1.BytesToRead

                        ' The reply must already be buffered when this tick runs. With 19 bytes or
                        ' fewer, or 60 or more, nothing is read and the attempt counts as failed.
                        If len_data > 19 And len_data < 60 Then

                            SerialPort1.Read(recv_data, 0, 38)
                            ' The start byte is the first request byte plus 128, and it must
                            ' follow the second and third request bytes. It is searched only at
                            ' offsets 2 to 6, so find_start = 0 can mean "not found".
                            For i = 2 To 6
                                If recv_data(i) = cCommand.WriteBuffer(0) + 128 And recv_data(i - 2) = cCommand.WriteBuffer(1) And recv_data(i - 1) = cCommand.WriteBuffer(2) Then
                                    If find_start = 0 Then
                                        find_start = i
                                        Exit For
                                    End If
                                End If
                            Next i

                            If find_start <> 0 Then
                                checksum = RxCheckSum(recv_data, find_start)
                                ' The reply checksum is expected with its high byte 17 places
                                ' after the start byte and its low byte 18 places after it.
                                If (checksum >> 8) <> recv_data(find_start + 17) Or (checksum And &HFF) <> recv_data(find_start + 18) Then
                                    error_status += 1
                                End If
                                ' Bytes 1 to 16 after the start byte must echo bytes 1 to 16 of
                                ' the set command that was sent. When the retried step is 25
                                ' (LifeTime), mismatches are not counted.
                                For i = 1 To 16
                                    If recv_data(find_start + i) <> write_buf(i) Then
                                        If retryPollStep = WriteCommandTypeEnum.LifeTime Then
                                            If recv_data(find_start + 1) = 0 Or recv_data(find_start + 7) = 0 Then
                                                'Nothing
                                            End If
                                        Else
                                            error_status += 1
                                        End If
                                    End If
                                Next i
                            Else
                                error_status += 1
                            End If

                        Else
                            error_status += 1
                        End If

                        ' A failed check resends the same set command, up to 3 retries (4 attempts
                        ' in all). After the last one the error flag is kept for SendStop, and the
                        ' download moves on to the next group instead of stopping.
                        If error_status <> 0 Then

                            If ComReTryCnt < 3 Then
                                ComReTryCnt += 1
                                SerialPort1.DiscardInBuffer()   'Clear the data of in buffer
                                poll_step = retryPollStep
                            Else
                                WriteErrorMessage = True
                                ComReTryCnt = 0

                                poll_step = nextPollStep
                            End If
                        Else
                            ComReTryCnt = 0
                            poll_step = nextPollStep
                        End If

                        WriteTimer.Enabled = True
                        Exit Sub

                    ' WriteTimer stays off from here, which lets Timer1 enable Read and Write
                    ' again. The error box appears once per download if any group ran out of
                    ' retries.
                    Case WriteCommandTypeEnum.SendStop
                        WriteTimer.Enabled = False

                        If WriteErrorMessage = True Then
                            WriteErrorMessage = False
                            MsgBox("Download to Device Error! Please recheck the connection!", MsgBoxStyle.Critical, "Download to Device Error")
                        End If
                        If sendingCommand = totalCommandCount Then
                            COMProgressForm.COMProgress_Label.Text = "Download Completed!"
                            COMProgressForm.Close_Button.Visible = True

                        End If
                    Case Else
                        WriteTimer.Enabled = False
                        Exit Sub
                End Select
            Else
                WriteTimer.Enabled = False
                COMProgressForm.Close()
                MsgBox("Download to Device Error! Please recheck the connection!", MsgBoxStyle.Critical, "Download to Device Error")

            End If

        Catch ex As Exception
            WriteTimer.Enabled = False
            COMProgressForm.Close()
            MsgBox("Download to Device Error! Please recheck the connection!", MsgBoxStyle.Critical, "Download to Device Error")
        End Try

    End Sub


End Class
