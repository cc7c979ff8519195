Imports System.Windows.Forms.DataVisualization.Charting
Imports SmartTimerDimmingProgram.Tests.StartTests

''' <summary>Jobs 2 to 11: the settings tabs, each through its controls into the temp objects.</summary>
Module SettingsTests
    Sub Register()
        Add("job 2: project names reach the project settings", AddressOf ProjectNames)
        Add("job 3: AOC percent by text and bar, output current and summary line", AddressOf Aoc)
        Add("job 4: CLO division and table edits kept in range and rising, curve", AddressOf Clo)
        Add("job 5: dimming levels, times, level count and profiles reach the settings and the curve", AddressOf Dimming)
        Add("job 5: typed levels and level counts are clamped to the bars and items", AddressOf DimmingClamps)
        Add("job 6: midpoint shift, OK moves the shift on the curve and Cancel restores the location", AddressOf Midpoint)
        Add("job 7: override on and off", AddressOf Override)
        Add("job 8: fade intervals agree between bars and grid, within range", AddressOf FadeTime)
        Add("job 9: life time switches and values, an emptied box restored on leave", AddressOf LifeTime)
        Add("job 10: hidden tabs for operating time and day log", AddressOf HiddenTabs)
        Add("job 11: overview mirrors the tabs and the send boxes pick the groups", AddressOf Overview)
    End Sub

    Sub ProjectNames()
        Dim f = Fresh()
        ' Setting the text alone is enough; the project settings change with no leave event or
        ' button.
        f.TextBox1.Text = "Harbour Lights"
        f.TextBox2.Text = "Pier 4"
        Same("Harbour Lights", f.cTempProject.ClientName, "client name")
        Same("Pier 4", f.cTempProject.ProjectName, "project name")
    End Sub

    Sub Aoc()
        Dim f = Fresh()
        f.CheckBox5.Checked = True
        ' Checking CheckBox5 also checks CheckBox1, its copy on the overview, and enables the
        ' rated current box.
        Check(f.CheckBox1.Checked And f.cTempAOC.Enabled And f.TextBox3.Enabled, "AOC enabled and mirrored")
        f.TextBox3.Text = "700"
        f.TextBox4.Text = "50"
        ' The output current is rated mA times percent over 100: 700 × 50 / 100 = 350 here, and
        ' 700 × 80 / 100 = 560 after the bar moves.
        Same("350", f.TextBox5.Text, "output current")
        Same(50, f.TrackBar1.Value, "bar follows the text")
        Same(700, f.cTempAOC.CurrentmA, "rated mA")
        Drag(f.TrackBar1, 80)
        Same("80", f.TextBox4.Text, "text follows the bar")
        Same(80, f.cTempAOC.CurrentPercent, "percent stored")
        Same("560", f.TextBox5.Text, "output current after the bar")
        Check(f.Label20.Text.Contains("ENABLED now, 80%"), "summary line: " & f.Label20.Text)
        f.TextBox4.Text = "150"
        ' A value over 100 is rewritten at once, without waiting for the box to lose focus.
        Same("100", f.TextBox4.Text, "over 100 is clamped")
        f.CheckBox5.Checked = False
        ' Unchecking resets the AOC part: the rated current box shows N/A and the bar returns to
        ' 100.
        Check(f.TextBox3.Text = "N/A" And f.TrackBar1.Value = 100 And Not f.cTempAOC.Enabled, "turning AOC off resets it")
    End Sub

    Sub Clo()
        Dim f = Fresh()
        ' The grid fills while the CLO tab is shown, as it does for a user (Mono then begins an edit).
        f.TabControl1.SelectedIndex = 2
        Pump(300)
        f.CheckBox14.Checked = True
        Check(f.ComboBox2.Enabled And f.cTempCLO.Enabled And f.CheckBox3.Checked, "CLO enabled and mirrored")
        ' The grid is checked before and after each division change: no edit may be left open, and
        ' a work time cell must become current.
        ClickReaches(f.DataGridView1, 2)
        ' Index 6 of the division list gives a division of 8, which the next check expects as
        ' eight table rows.
        f.ComboBox2.SelectedIndex = 6
        Same(8, f.cTempCLO.Division, "division picked from the list")
        ClickReaches(f.DataGridView1, 1)
        ' Rows read as work time/factor: the work times rise from 0 to 192 and the factors from 80
        ' to 100 across the eight rows.
        Same("0/80 27/83 55/86 82/89 110/91 137/94 164/97 192/100", String.Join(" ", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "/" & r.Cells(1).Value)), "table of eight rows")
        ' Typing into the box works like picking from the list: division 3 gives three rows.
        f.ComboBox2.Text = "3"
        Same(3, f.cTempCLO.Division, "division typed")
        Same(3, f.DataGridView1.RowCount, "rows")
        ' The curve has five points for three rows: the first point is repeated, and a last one is
        ' added at work time 800, the upper limit, with the last factor.
        Same("0/80 0/80 73/90 146/100 800/100", Points(f.CLO_Chart, "Series1", 1), "curve of three points")
        ' A factor below the row above is raised to it; one over 100 comes down to 100.
        f.DataGridView1.Rows(1).Cells(1).Value = 50
        Same(80, CInt(f.DataGridView1.Rows(1).Cells(1).Value), "factor kept rising")
        ' A work time over 800 is cut to 800, both in the cell and in cTempCLO.
        f.DataGridView1.Rows(1).Cells(0).Value = 900
        Same(800, CInt(f.DataGridView1.Rows(1).Cells(0).Value), "work time clamped to 800")
        Same(800, f.cTempCLO.WorkTime(1), "work time stored")
        Same(800, f.cTempCLO.WorkTime(15), "unused tail follows the last row")
    End Sub

    ''' <summary>No edit is left open on the grid, and a row's work time can be made current.</summary>
    Sub ClickReaches(grid As DataGridView, row As Integer)
        Check(Not grid.IsCurrentCellInEditMode, "no edit left open")
        grid.CurrentCell = grid.Rows(row).Cells(0)
        ' CurrentCellAddress.Y is the row index of the current cell, so it equals row only if
        ' setting CurrentCell was accepted.
        Same(row, grid.CurrentCellAddress.Y, "work time of row " & row & " made current")
    End Sub

    Sub Dimming()
        Dim f = Fresh()
        f.TabControl1.SelectedIndex = 3
        TypeAndLeave(f.Level2_TextBox, "40")
        Same(40, f.Level2_Bar.Value, "typed level reaches its bar")
        Same(40, f.cTempDimming.LevelBar2(1), "typed level stored")
        Check(Points(f.Chart1, "Series1", 1440).Contains("360/40"), "curve shows the level")
        Drag(f.Level3_Bar, 30)
        Same(30, f.cTempDimming.LevelBar3(1), "dragged level stored")
        f.Time2_TextBox.Text = "0800"
        ' "0800" is read as hours and minutes: 8 × 60 = 480 minutes, the value on the bar and in
        ' TimeBar2.
        Same(480, f.Time2_Bar.Value, "typed time reaches its bar")
        Same(480, f.cTempDimming.TimeBar2(1), "typed time stored")
        ' Three levels: levels 4 and 5 fold onto level 3 and their bars are disabled.
        f.ComboBox1.SelectedIndex = 1
        Same(3, f.cTempDimming.LevelStage, "level count")
        Check(f.cTempDimming.LevelBar4(1) = 30 And f.cTempDimming.LevelBar5(1) = 30, "levels 4 and 5 folded")
        Check(Not f.Level4_Bar.Enabled And Not f.Level5_Bar.Enabled And Not f.Time3_Bar.Enabled And f.Level3_Bar.Enabled, "unused bars disabled")
        ' TextBox7 shows the fade step count, which equals the level count: 3 here.
        Same("3", f.TextBox7.Text, "fade steps follow the level count")
        f.LearningOnTime_ComboBox.Text = "5"
        Same(5, f.cTempDimming.LearningOnTime, "learning time")
        ' On a fresh form one press of Button2 gives profile 2 and the next gives 0, so the
        ' profiles cycle.
        f.Button2.PerformClick()
        Same(2, f.cTempDimming.CurrentProfile, "next profile")
        Same("Midpoint-set Profile", f.TextBox8.Text, "overview shows the profile")
        Check(f.BT_Midpoint.Visible, "midpoint button on the midpoint profile")
        Same(840, f.Time1_Bar.Minimum, "the profile's time range")
        f.Button2.PerformClick()
        Same(0, f.cTempDimming.CurrentProfile, "profiles cycle back to 0")
    End Sub

    Sub DimmingClamps()
        Dim f = Fresh()
        ' Each out-of-range entry is corrected rather than refused: level 5 becomes 10, count 9
        ' becomes 5, learning time 0 becomes 1.
        TypeAndLeave(f.Level1_TextBox, "5")
        Same(10, f.Level1_Bar.Value, "a level under 10 is raised to 10")
        f.ComboBox1.Text = "9"
        Same(5, f.cTempDimming.LevelStage, "a count over 5 becomes 5")
        Check(f.Level5_Bar.Enabled And f.Time4_Bar.Enabled, "five levels enable every bar")
        f.LearningOnTime_ComboBox.Text = "0"
        Same(1, f.cTempDimming.LearningOnTime, "learning time under 1 becomes 1")
    End Sub

    Sub Midpoint()
        Dim f = Fresh()
        f.TabControl1.SelectedIndex = 3
        f.Button2.PerformClick()
        Same(2, f.cTempDimming.CurrentProfile, "midpoint profile")
        ' Series3's first point holds the midpoint before the shift; Series2's first point is
        ' compared with it after OK.
        Dim middle As Double = f.Chart1.Series("Series3").Points(0).XValue
        Answering(Sub() f.BT_Midpoint.PerformClick(),
                  Sub(d)
                      Dim m = CType(d, MidpointShiftDialog)
                      m.InputMidShift_NumericUpDown.Value = 60
                      m.MidpointShiftDialog_OK_Button.PerformClick()
                  End Sub)
        Same(60, f.cTempMidpointData.FinalShiftMinutes, "manual shift kept on OK")
        ' X values are in days, so the gap times 1440 is in minutes: a 60-minute shift is a gap of
        ' 60 / 1440 of a day.
        Same(60.0, Math.Round((f.Chart1.Series("Series2").Points(0).XValue - middle) * 1440), "shift line moved by an hour")
        Check(f.MidpointShift_Label.Text.Contains("01:00"), "shift label: " & f.MidpointShift_Label.Text)
        ' A known time zone is stored before the second dialog, so the checks after Cancel can
        ' show it restored.
        f.cTempDimming.TimeZone = 1
        Answering(Sub() f.BT_Midpoint.PerformClick(),
                  Sub(d)
                      Dim m = CType(d, MidpointShiftDialog)
                      m.InputMidShift_NumericUpDown.Value = 90
                      m.EnableTimeShiftByUTC_Checkbox.Checked = True
                      m.TimeZone_NumericUpDown.Value = 8
                      m.LongitudeMinute_NumericUpDown.Value = 30
                      m.LatitudeMinute_NumericUpDown.Value = 30
                      ' 30 minutes is 30 / 60 = 0.5 of a degree; the check runs with the dialog
                      ' still open, so cTempDimming changes as the boxes change.
                      Check(f.cTempDimming.Longitude = 0.5 And f.cTempDimming.Latitude = 0.5, "0 degrees 30 minutes is half a degree east and north")
                      m.LongitudeDegree_NumericUpDown.Value = 121
                      ' TimeZone reads 8 while the dialog is open, even though Cancel later puts
                      ' back 1.
                      Check(f.cTempDimming.TimeZone = 8 And m.CaculatedTimeShift_TextBox.Text <> "0", "calculator follows the location")
                      ' Cancel rolls back everything changed in this dialog, including the typed
                      ' shift of 90 and the keyed-in mode, but not the result of the first
                      ' dialog's OK.
                      m.MidpointShiftDialog_Cancel_Button.PerformClick()
                  End Sub)
        Same(1.0, f.cTempDimming.TimeZone, "Cancel restores the time zone")
        Same(0.0, f.cTempDimming.Longitude, "Cancel restores the longitude")
        Same(60, f.cTempMidpointData.FinalShiftMinutes, "Cancel keeps the shift")
        Check(f.cTempDimming.KeyinMidPoint = 60 And f.keyin, "Cancel restores the typed shift and its mode")
    End Sub

    Sub Override()
        Dim f = Fresh()
        f.CheckBox16.Checked = True
        Check(f.cTempOverride.Enabled And f.CheckBox6.Checked, "override on")
        f.CheckBox16.Checked = False
        Check(Not f.cTempOverride.Enabled And Not f.CheckBox6.Checked, "override off")
    End Sub

    Sub FadeTime()
        Dim f = Fresh()
        f.TabControl1.SelectedIndex = 5
        ' A fresh form has four fade steps, and the grid shows one row per step.
        Same(4, f.DataGridView2.RowCount, "a row per level step")
        Same("START   → LEVEL 1", f.DataGridView2.Rows(0).Cells(0).Value, "first step named")
        Drag(f.TrackBar4, 200)
        Same("200", CStr(f.DataGridView2.Rows(2).Cells(1).Value), "grid follows the bar")
        Same(200, f.cTempFadeTime.Interval(2), "bar's interval stored")
        f.DataGridView2.Rows(3).Cells(1).Value = "500"
        ' 500 in row 3 is over the bar's range and comes back as 300 in the bar, the store and the
        ' grid.
        Same(300, f.TrackBar5.Value, "a typed interval is kept within the bar")
        Same(300, f.cTempFadeTime.Interval(3), "typed interval stored")
        Same("300", CStr(f.DataGridView2.Rows(3).Cells(1).Value), "grid shows the kept value")
        f.DataGridView2.Rows(0).Cells(1).Value = "7"
        ' Row 0 is the start step, and its interval is held at 1 whatever is typed.
        Same(1, f.cTempFadeTime.Interval(0), "the first step stays 1")
        f.TabControl1.SelectedIndex = 0
        f.TabControl1.SelectedIndex = 5
        Same("200", CStr(f.DataGridView2.Rows(2).Cells(1).Value), "grid rebuilt from the bars")
        f.CheckBox18.Checked = False
        Check(Not f.cTempFadeTime.Enabled And f.cTempFadeTime.Interval(2) = 1 And Not f.CheckBox7.Checked, "fade time off sets every step to 1")
    End Sub

    Sub LifeTime()
        Dim f = Fresh()
        f.CheckBox2.Checked = True
        Check(f.cTempLifeTime.Enabled And f.CheckBox8.Checked, "life time enabled and mirrored")
        ' TextBox9 stays read-only with life time on until its own work time switch is checked.
        Check(f.TextBox9.ReadOnly, "work time locked while off")
        f.Lifetime_LEDWorkTime_CheckBox.Checked = True
        Check(f.cTempLifeTime.WorkTimeEnabled And Not f.TextBox9.ReadOnly, "work time editable")
        f.TextBox9.Text = "1234"
        Same(1234, f.cTempLifeTime.WorkTime, "work time stored")
        TypeAndLeave(f.TextBox9, "")
        ' An emptied box gets back its stored value when it is left: 1234 for the work time, 800
        ' for the warranty.
        Same("1234", f.TextBox9.Text, "emptied work time restored")
        f.TextBox13.Text = "800"
        TypeAndLeave(f.TextBox13, "")
        Check(f.cTempLifeTime.Warranty = 800 And f.TextBox13.Text = "800", "warranty stored and restored")
        f.CheckBox9.Checked = True
        Check(f.cTempLifeTime.ResetEnabled, "reset")
    End Sub

    Sub HiddenTabs()
        Dim f = Fresh()
        ' Double-clicking PictureBox1 toggles the hidden operating time and day log tabs; the
        ' second double-click at the end removes them again, leaving seven pages.
        Raise(f.PictureBox1, "OnDoubleClick")
        Check(f.TabControl1.TabPages.Contains(f.TabPage8) And f.TabControl1.TabPages.Contains(f.TabPage9) And f.CheckBox4.Visible, "hidden tabs shown")
        f.CheckBox11.Checked = True
        Check(f.cTempOperatingTime.EOLAlertEnabled And f.CheckBox4.Checked, "EOL alert")
        f.TextBox15.Text = "1200"
        TypeAndLeave(f.TextBox15, "")
        ' As with the warranty on the life time tab, an emptied driver warranty comes back as the
        ' stored 1200.
        Check(f.cTempOperatingTime.DriverWarranty = 1200 And f.TextBox15.Text = "1200", "driver warranty stored and restored")
        f.OperatingDownload_Checkbox.Checked = False
        Check(Not f.cTempOperatingTime.SendCommand, "operating time not sent")
        f.DayLogInitialEnabled_CheckBox.Checked = True
        f.DayLogInitialTime_NumericUpDown.Value = 900
        f.DayLogDownload_CheckBox.Checked = True
        Check(f.cTempDayLog.Enabled And f.cTempDayLog.InitialTime = 900 And f.cTempDayLog.SendCommand, "day log settings")
        Raise(f.PictureBox1, "OnDoubleClick")
        Same(7, f.TabControl1.TabPages.Count, "hidden again")
    End Sub

    Sub Overview()
        Dim f = Fresh()
        f.CheckBox5.Checked = True
        Check(f.CheckBox1.Checked, "AOC mirrored")
        ' Clearing the six send boxes clears the SendCommand of all six groups checked next.
        For Each box In {f.Send_Checkbox1, f.Send_Checkbox2, f.Send_Checkbox3, f.Send_Checkbox4, f.Send_Checkbox5, f.Send_Checkbox6}
            box.Checked = False
        Next
        Check(Not f.cTempAOC.SendCommand And Not f.cTempCLO.SendCommand And Not f.cTempDimming.SendCommand And Not f.cTempOverride.SendCommand And Not f.cTempFadeTime.SendCommand And Not f.cTempLifeTime.SendCommand, "no group sent")
        ' A fresh form starts on the Adjustable Proportion Profile, shown in TextBox8.
        Same("Adjustable Proportion Profile", f.TextBox8.Text, "profile shown")
    End Sub
End Module
