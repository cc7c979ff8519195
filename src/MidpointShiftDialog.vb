''' <summary>
''' Dialog that sets the ON-OFF midpoint shift. It writes straight into MainForm.cTempDimming as
''' values change, and into MainForm.cTempMidpointData only on OK.
''' </summary>
Public Class MidpointShiftDialog

    Private Sub TimeZone_NumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TimeZone_NumericUpDown.ValueChanged

        MainForm.cTempDimming.TimeZone = TimeZone_NumericUpDown.Value
        ' The offset is multiplied by 24 * 60, so it is taken as a fraction of a day. For example,
        ' 0.0125 gives 18 minutes. Fix truncates toward zero, so -17.9 shows as -17.
        CaculatedTimeShift_TextBox.Text = Fix(MainForm.cTempDimming.GetMidpointOffset(MainForm.keyin, DayLightSaving_CheckBox.Checked) * 24 * 60).ToString

    End Sub

    Private Sub Longitude_NumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LongitudeDegree_NumericUpDown.ValueChanged, LongitudeMinute_NumericUpDown.ValueChanged, LongitudeSecond_NumericUpDown.ValueChanged

        ' The degree is stored first. Minutes and seconds are then added or subtracted to follow
        ' its sign, so -73 degrees 30 minutes gives -73.5. A degree of 0 counts as east, so 0
        ' degrees 30 minutes gives 0.5.
        MainForm.cTempDimming.Longitude = LongitudeDegree_NumericUpDown.Value

        'If the value of longitude degree is positive, add the longitude otherwise, minus the longitude.
        If LongitudeDegree_NumericUpDown.Value >= 0 Then

            'Add the longitude by minutes after extracting from the decimal point of longitude degrees.
            MainForm.cTempDimming.Longitude += LongitudeMinute_NumericUpDown.Value / 60

            'Add the longitude by seconds after extracting from the decimal point of longitude degree.
            MainForm.cTempDimming.Longitude += (LongitudeSecond_NumericUpDown.Value / 60) / 60

        Else

            'Minus the longitude by minutes after extracting from the decimal point of longitude degrees.
            MainForm.cTempDimming.Longitude -= LongitudeMinute_NumericUpDown.Value / 60

            'Minus the longitude by seconds after extracting from the decimal point of longitude degrees.
            MainForm.cTempDimming.Longitude -= (LongitudeSecond_NumericUpDown.Value / 60) / 60

        End If

        ' Every change to degree, minute or second recomputes the shown shift, because all three
        ' controls share this handler.
        CaculatedTimeShift_TextBox.Text = Fix(MainForm.cTempDimming.GetMidpointOffset(MainForm.keyin, DayLightSaving_CheckBox.Checked) * 24 * 60).ToString

    End Sub

    Private Sub Latitude_NumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LatitudeDegree_NumericUpDown.ValueChanged, LatitudeMinute_NumericUpDown.ValueChanged, LatitudeSecond_NumericUpDown.ValueChanged

        ' This uses the same sign rule as longitude. -33 degrees 45 minutes gives -33.75, and a
        ' zero degree adds its minutes and seconds (north).
        MainForm.cTempDimming.Latitude = LatitudeDegree_NumericUpDown.Value

        'If the value of latitude degree is positive, add the latitude otherwise, minus the latitude.
        If LatitudeDegree_NumericUpDown.Value >= 0 Then

            'Add the latitude by minutes after extracting from the decimal point of latitude degrees.
            MainForm.cTempDimming.Latitude += LatitudeMinute_NumericUpDown.Value / 60

            'Add the latitude by seconds after extracting from the decimal point of latitude degrees.
            MainForm.cTempDimming.Latitude += (LatitudeSecond_NumericUpDown.Value / 60) / 60

        Else

            'Minus the latitude by minutes after extracting from the decimal point of latitude degrees.
            MainForm.cTempDimming.Latitude -= LatitudeMinute_NumericUpDown.Value / 60

            'Minus the latitude by seconds after extracting from the decimal point of latitude degrees.
            MainForm.cTempDimming.Latitude -= (LatitudeSecond_NumericUpDown.Value / 60) / 60

        End If

        CaculatedTimeShift_TextBox.Text = Fix(MainForm.cTempDimming.GetMidpointOffset(MainForm.keyin, DayLightSaving_CheckBox.Checked) * 24 * 60).ToString

    End Sub

    Private Sub DayLightSaving_CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DayLightSaving_CheckBox.CheckedChanged

        CaculatedTimeShift_TextBox.Text = Fix(MainForm.cTempDimming.GetMidpointOffset(MainForm.keyin, DayLightSaving_CheckBox.Checked) * 24 * 60).ToString

    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = Chr(Keys.Back) Then
            If e.KeyChar = "." Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        ElseIf e.KeyChar = "-" Then
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

    Private Sub MidpointShiftDialog_OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MidpointShiftDialog_OK_Button.Click

        'Check is there any error of time shift translation?
        If Val(CaculatedTimeShift_TextBox.Text) >= -240 And CaculatedTimeShift_TextBox.Text <= 240 Then

            'Save midpoint object data.
            SaveMidpointObjectData()

            'Close the midpoint dialog and draw the change in time shift.
            Me.Close()
            ' MainForm is shown and redrawn only after the data is saved, so the curve uses the
            ' new shift.
            With MainForm
                .Show()
                .draw_curve()
            End With

        Else

            'Prompt error msg.
            MsgBox("The time shift is over the limit! It's between -240 to 240 minutes. Please Recheck the values of Time Zone, Latitude, and Longitude.", MsgBoxStyle.Critical, "Time Shift Limit Error")

        End If

    End Sub

    Private Sub SaveMidpointObjectData()

        With MainForm

            .cTempMidpointData.ManuallyEnabled = EnableTimeShiftKeyin_Checkbox.Checked
            .cTempMidpointData.ShiftMinutes = InputMidShift_NumericUpDown.Value
            .cTempMidpointData.CaculatorEnabled = EnableTimeShiftByUTC_Checkbox.Checked
            .cTempMidpointData.TimeZoneUTC = TimeZone_NumericUpDown.Value
            .cTempMidpointData.LatitudeDegree = LatitudeDegree_NumericUpDown.Value
            .cTempMidpointData.LatitudeMinute = LatitudeMinute_NumericUpDown.Value
            .cTempMidpointData.LatitudeSecond = LatitudeSecond_NumericUpDown.Value
            .cTempMidpointData.LongitudeDegree = LongitudeDegree_NumericUpDown.Value
            .cTempMidpointData.LongitudeMinute = LongitudeMinute_NumericUpDown.Value
            .cTempMidpointData.LongitudeSecond = LongitudeSecond_NumericUpDown.Value
            ' The manual value is used when ManuallyEnabled is set. Otherwise the calculated text
            ' is read through Val, which yields 0 for text that is not a number.
            .cTempMidpointData.FinalShiftMinutes = IIf(.cTempMidpointData.ManuallyEnabled, InputMidShift_NumericUpDown.Value, Val(CaculatedTimeShift_TextBox.Text))
            .cTempMidpointData.DayLightSaving = DayLightSaving_CheckBox.Checked

        End With

    End Sub

    Private Sub EnableTimeShiftKeyin_Checkbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EnableTimeShiftKeyin_Checkbox.CheckedChanged

        'If checkbox is clicked as Checked
        If EnableTimeShiftKeyin_Checkbox.Checked Then

            'Toggle keyin to "True" and unselect EnableTimeShiftByUTC_Checkbox checkbox
            Keyin(True)
            ' Setting the other checkbox raises its CheckedChanged handler, which keeps exactly
            ' one mode checked. Assigning a Checked value that has not changed raises no event, so
            ' the two handlers stop after one round.
            EnableTimeShiftByUTC_Checkbox.Checked = False

        Else

            'Toggle keyin to "False" and select EnableTimeShiftByUTC_Checkbox checkbox
            Keyin(False)
            EnableTimeShiftByUTC_Checkbox.Checked = True

        End If

        'Update time shift keyin state
        UpdateTimeShiftKeyinState()

    End Sub

    Private Sub EnableTimeShiftByUTC_Checkbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EnableTimeShiftByUTC_Checkbox.CheckedChanged

        If EnableTimeShiftByUTC_Checkbox.Checked Then

            Keyin(False)
            EnableTimeShiftKeyin_Checkbox.Checked = False

        Else

            Keyin(True)
            EnableTimeShiftKeyin_Checkbox.Checked = True

        End If

        UpdateTimeShiftKeyinState()

    End Sub

    ''' <summary>
    ''' Only the degree controls are switched here. The minute, second and daylight-saving controls
    ''' follow in UpdateTimeShiftKeyinState, which both callers run next.
    ''' </summary>
    Private Sub Keyin(ByVal state As Boolean)

        MainForm.keyin = state
        InputMidShift_NumericUpDown.Enabled = state
        TimeZone_NumericUpDown.Enabled = Not state
        LongitudeDegree_NumericUpDown.Enabled = Not state
        LatitudeDegree_NumericUpDown.Enabled = Not state

    End Sub

    ''' <summary>
    ''' Switching modes discards the inputs of the mode being turned off. They are reset to zero
    ''' rather than kept.
    ''' </summary>
    Private Sub UpdateTimeShiftKeyinState()

        'If time shift keyin is true
        If EnableTimeShiftKeyin_Checkbox.Checked Then

            'Set keyin to true
            MainForm.keyin = True

            'Disable Time zone, Longtitude, Latitude text boxes
            InputMidShift_NumericUpDown.Enabled = True
            TimeZone_NumericUpDown.Enabled = False
            LongitudeDegree_NumericUpDown.Enabled = False
            LongitudeMinute_NumericUpDown.Enabled = False
            LongitudeSecond_NumericUpDown.Enabled = False
            LatitudeDegree_NumericUpDown.Enabled = False
            LatitudeMinute_NumericUpDown.Enabled = False
            LatitudeSecond_NumericUpDown.Enabled = False
            EnableTimeShiftByUTC_Checkbox.Checked = False
            DayLightSaving_CheckBox.Enabled = False

            'Set all values in time zone, Longtitude, Latitude text boxes to 0
            TimeZone_NumericUpDown.Value = 0
            ' Each reset raises the latitude or longitude ValueChanged handler, which writes into
            ' cTempDimming and the shift text box. The lines below therefore zero those values
            ' again.
            LatitudeDegree_NumericUpDown.Value = 0
            LatitudeMinute_NumericUpDown.Value = 0
            LatitudeSecond_NumericUpDown.Value = 0
            LongitudeDegree_NumericUpDown.Value = 0
            LongitudeMinute_NumericUpDown.Value = 0
            LongitudeSecond_NumericUpDown.Value = 0
            MainForm.cTempDimming.TimeZone = 0
            MainForm.cTempDimming.Longitude = 0
            MainForm.cTempDimming.Latitude = 0
            'Clear all values of time shift to 0
            MainForm.cTempDimming.MidNight = 0
            ' This must come after the control resets, or the text would keep the last value a
            ' handler computed.
            CaculatedTimeShift_TextBox.Text = "0"

            'Uncheck Day Light Saving
            DayLightSaving_CheckBox.Checked = False

        End If

        'If Time shift calculator
        If EnableTimeShiftByUTC_Checkbox.Checked Then

            'Set Keyin to false
            MainForm.keyin = False

            'Enable Time zone, Longtitude, Latitude
            EnableTimeShiftKeyin_Checkbox.Checked = False
            InputMidShift_NumericUpDown.Enabled = False
            TimeZone_NumericUpDown.Enabled = True
            LongitudeDegree_NumericUpDown.Enabled = True
            LongitudeMinute_NumericUpDown.Enabled = True
            LongitudeSecond_NumericUpDown.Enabled = True
            LatitudeDegree_NumericUpDown.Enabled = True
            LatitudeMinute_NumericUpDown.Enabled = True
            LatitudeSecond_NumericUpDown.Enabled = True
            DayLightSaving_CheckBox.Enabled = True

            'Set default value of NumericUpdown to 0
            InputMidShift_NumericUpDown.Value = 0
            'Clear all values of time shift to 0
            MainForm.cTempDimming.MidNight = 0
            CaculatedTimeShift_TextBox.Text = "0"

        End If

    End Sub

    Private Sub MidpointShiftDialog_Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MidpointShiftDialog_Cancel_Button.Click

        'Close the midpoint dialog and draw the change in time shift.
        Me.Close()
        With MainForm
            ' The ValueChanged handlers changed cTempDimming while the dialog was open. The values
            ' held before it opened are restored here, so Cancel leaves the location and the shift
            ' unchanged.
            .cTempDimming.TimeZone = .tempTimeZone
            .cTempDimming.Longitude = .tempLongitude
            .cTempDimming.Latitude = .tempLatitude
            .cTempDimming.MidNight = .tempMidNight
            .cTempDimming.KeyinMidPoint = .tempKeyinMidPoint
            .keyin = .tempKeyin

            MainForm.Show()
            MainForm.draw_curve()

        End With

    End Sub

    Private Sub NumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InputMidShift_NumericUpDown.ValueChanged

        ' Minutes are turned into a fraction of a day, the same unit as GetMidpointOffset. For
        ' example, 90 minutes gives 0.0625.
        MainForm.cTempDimming.MidNight = (InputMidShift_NumericUpDown.Value / 60) / 24
        MainForm.cTempDimming.KeyinMidPoint = InputMidShift_NumericUpDown.Value

    End Sub

    Private Sub NumericUpDown_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles InputMidShift_NumericUpDown.MouseClick, LongitudeDegree_NumericUpDown.MouseClick, LongitudeMinute_NumericUpDown.MouseClick, LongitudeSecond_NumericUpDown.MouseClick, LatitudeDegree_NumericUpDown.MouseClick, LatitudeMinute_NumericUpDown.MouseClick, LatitudeSecond_NumericUpDown.MouseClick, TimeZone_NumericUpDown.MouseClick

        EmptyNumericUpDown(sender)

    End Sub

    Private Sub NumericUpDown_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles InputMidShift_NumericUpDown.Enter, LongitudeDegree_NumericUpDown.Enter, LongitudeMinute_NumericUpDown.Enter, LongitudeSecond_NumericUpDown.Enter, LatitudeDegree_NumericUpDown.Enter, LatitudeMinute_NumericUpDown.Enter, LatitudeSecond_NumericUpDown.Enter, TimeZone_NumericUpDown.Enter

        EmptyNumericUpDown(sender)

    End Sub

    ''' <summary>
    ''' Blanking a zero lets typed digits replace it instead of joining a leading 0. Value itself is
    ''' not changed.
    ''' </summary>
    Private Sub EmptyNumericUpDown(ByVal sender As Object)

        Dim myNumsUpDown As NumericUpDown = CType(sender, NumericUpDown)
        If myNumsUpDown.Value = 0 Then
            myNumsUpDown.Text = ""
        End If

    End Sub

    Private Sub NumericUpDown_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles InputMidShift_NumericUpDown.Leave, LongitudeDegree_NumericUpDown.Leave, LongitudeMinute_NumericUpDown.Leave, LongitudeSecond_NumericUpDown.Leave, LatitudeDegree_NumericUpDown.Leave, LatitudeMinute_NumericUpDown.Leave, LatitudeSecond_NumericUpDown.Leave, TimeZone_NumericUpDown.Leave

        Dim myNumsUpDown As NumericUpDown = CType(sender, NumericUpDown)
        ' The text is rebuilt from Value, so a box blanked on entry shows its number again after
        ' focus leaves.
        myNumsUpDown.Text = myNumsUpDown.Value.ToString

    End Sub

End Class
