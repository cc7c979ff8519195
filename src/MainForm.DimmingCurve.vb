' Edits dimming profiles of up to five levels and four start times, shown as track bars, text
' boxes and a step chart. Scroll, text and leave handlers keep the start times in order and fold
' unused levels onto the last used one. They then store the values in cTempDimming under
' CurrentProfile and call draw_curve, which rebuilds the chart from the bars. Changing the profile
' (Button2) or the level count (ComboBox1) loads that profile's ranges and values through
' LoadProfileParameters, and InitialLevelAndTimeBars enables only the bars the count uses. Other
' handlers show or hide service tabs, open the demo and midpoint dialogs, and pass operating-time
' and day-log settings to cTempOperatingTime and cTempDayLog.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " This region contains functions drawing curve and changing level / timer bars value."


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   this part contains function to set interval bar of profile setting in advance
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged, TextBox7.TextChanged
        ' The grid is rebuilt only while the tab at index 5 is selected; elsewhere a tab change or
        ' a TextBox7 edit does nothing.
        If (TabControl1.SelectedIndex = 5) Then
            DataGridView2.Rows.Clear()
            TrackBar2.Visible = False
            TrackBar3.Visible = False
            TrackBar4.Visible = False
            TrackBar5.Visible = False
            TrackBar6.Visible = False
            Interval_Label1.Visible = False
            Interval_Label2.Visible = False
            Interval_Label3.Visible = False
            Interval_Label4.Visible = False
            Interval_Label5.Visible = False
            ' One row is added per interval, up to Val(TextBox7.Text), each with the interval's
            ' name and its bar value, and that interval's bar and label are shown. With "3", rows
            ' 1 to 3 are added and TrackBar5 and TrackBar6 stay hidden; with text that is empty, 0
            ' or over 5 the exit test never matches, so all five rows are added.
            For cell_select As Integer = 1 To 5
                If (cell_select = 1) Then
                    DataGridView2.Rows.Add("START   → LEVEL 1", TrackBar2.Value.ToString)
                    TrackBar2.Visible = True
                    Interval_Label1.Visible = True
                End If

                If (cell_select = 2) Then
                    DataGridView2.Rows.Add("LEVEL 1 → LEVEL 2", TrackBar3.Value.ToString)
                    TrackBar3.Visible = True
                    Interval_Label2.Visible = True
                End If

                If (cell_select = 3) Then
                    DataGridView2.Rows.Add("LEVEL 2 → LEVEL 3", TrackBar4.Value.ToString)
                    TrackBar4.Visible = True
                    Interval_Label3.Visible = True
                End If

                If (cell_select = 4) Then
                    DataGridView2.Rows.Add("LEVEL 3 → LEVEL 4", TrackBar5.Value.ToString)
                    TrackBar5.Visible = True
                    Interval_Label4.Visible = True
                End If

                If (cell_select = 5) Then
                    DataGridView2.Rows.Add("LEVEL 4 → LEVEL 5", TrackBar6.Value.ToString)
                    TrackBar6.Visible = True
                    Interval_Label5.Visible = True
                End If

                ' Ends the edit Mono begins as the row is added; moving on would commit its empty text.
                DataGridView2.CancelEdit()
                ' The new row is made current so that CurrentRow is that row when its height is
                ' set; its first column cannot be edited.
                DataGridView2.Item(0, cell_select - 1).ReadOnly = True
                DataGridView2.CurrentCell = DataGridView2.Item(0, cell_select - 1)
                DataGridView2.CurrentRow.Height = 46
                If (cell_select = Val(TextBox7.Text)) Then
                    Exit For
                End If
            Next

            ' The selection goes back to the first row once all rows exist.
            DataGridView2.CurrentCell = DataGridView2.Item(0, 0)
        End If
    End Sub


    ''' <summary>
    ''' Each double click flips whether TabPage8 is present, along with the labels and check boxes
    ''' that go with it, and separately flips TabPage9 by its own presence.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick

        If (Not TabControl1.TabPages.Contains(TabPage8)) Then
            TabControl1.TabPages.Add(TabPage8)
            Label33.Visible = True
            Label32.Visible = True
            CheckBox4.Visible = True
            OperatingDownload_Checkbox.Visible = True
        Else
            TabControl1.TabPages.Remove(TabPage8)
            Label33.Visible = False
            Label32.Visible = False
            CheckBox4.Visible = False
            OperatingDownload_Checkbox.Visible = False
        End If
        If (Not TabControl1.TabPages.Contains(TabPage9)) Then
            TabControl1.TabPages.Add(TabPage9)
        Else
            TabControl1.TabPages.Remove(TabPage9)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds Series1 as a step curve from the level and time bars, in chart X units of days
    ''' (minutes / 60 / 24, shown as HH:mm), then refreshes the time and level text boxes from the
    ''' bars and, for profile 2, draws the midpoint lines. Callers set bars or cTempDimming first
    ''' and then call this.
    ''' </summary>
    Sub draw_curve()
        Dim total_minute As Integer
        Dim first_minute As Integer
        Dim lev1 As Integer
        Dim lev2 As Integer
        Dim lev3 As Integer
        Dim lev4 As Integer
        Dim lev5 As Integer

        Dim start1_time As Double
        Dim start2_time As Double
        Dim start3_time As Double
        Dim start4_time As Double
        Dim p As New System.Drawing.Point

        ' The axis runs from the Time1 bar's Minimum to one minute past its Maximum; with a
        ' Maximum of 1439, total_minute is 1440 and the axis ends at 1.0 day.
        total_minute = Time1_Bar.Maximum + 1
        first_minute = Time1_Bar.Minimum

        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
        Chart1.ChartAreas("ChartArea1").AxisY.Interval = 10
        Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "HH:mm"


        ' Profile 0 ends the axis one minute further out and puts gridlines every 0.16666668 day
        ' (4 hours); profiles 1 and 2 use 0.08333334 day (2 hours). Any other profile number keeps
        ' the X range the chart already had.
        Select Case cTempDimming.CurrentProfile
            Case 0
                total_minute = (Time1_Bar.Maximum + 2)
                Chart1.ChartAreas("ChartArea1").AxisX.Maximum = (total_minute / 60) / 24

                Chart1.ChartAreas("ChartArea1").AxisX.Minimum = (first_minute / 60) / 24
                Chart1.ChartAreas("ChartArea1").AxisX.Interval = 0.16666668
            Case 1
                Chart1.ChartAreas("ChartArea1").AxisX.Maximum = (total_minute / 60) / 24

                Chart1.ChartAreas("ChartArea1").AxisX.Minimum = (first_minute / 60) / 24
                Chart1.ChartAreas("ChartArea1").AxisX.Interval = 0.08333334
            Case 2
                Chart1.ChartAreas("ChartArea1").AxisX.Maximum = (total_minute / 60) / 24

                Chart1.ChartAreas("ChartArea1").AxisX.Minimum = (first_minute / 60) / 24
                Chart1.ChartAreas("ChartArea1").AxisX.Interval = 0.08333334
        End Select

        ' 0.0006944444444 is 1/1440, so bar minutes become days: 720 gives 0.5, and 1500 gives
        ' about 1.0417, past the first midnight.
        start1_time = (0.0006944444444) * Time1_Bar.Value
        start2_time = 0.0006944444444 * Time2_Bar.Value
        start3_time = 0.0006944444444 * Time3_Bar.Value
        start4_time = 0.0006944444444 * Time4_Bar.Value

        ' When start4_time reaches 1.4167 days (a Time4 value of 2041 or more), level 5 is drawn
        ' at level 4's value.
        If (start4_time >= 1.4167) Then
            lev5 = Level4_Bar.Value
        Else
            lev5 = Level5_Bar.Value
        End If

        ' Equal start times leave a step of zero width, so the earlier level takes the later one's
        ' value and the points stacked at that X draw one vertical move. The checks run from level
        ' 5 down, so a fold can carry on: with start4 = start3 = start2 and levels 4 and 5
        ' enabled, lev4 becomes lev5 and lev3 then becomes that same value.
        If (start4_time = start3_time And Level5_Bar.Enabled() = True) Then
            lev4 = lev5
        Else
            lev4 = Level4_Bar.Value
        End If


        If (start3_time = start2_time And Level4_Bar.Enabled() = True) Then
            lev3 = lev4
        Else
            lev3 = Level3_Bar.Value
        End If

        If (start2_time = start1_time And Level3_Bar.Enabled() = True) Then
            lev2 = lev3
        ElseIf (start2_time = start1_time And Level3_Bar.Enabled() = False) Then
            lev4 = Level2_Bar.Value
            lev3 = Level2_Bar.Value
            lev2 = Level2_Bar.Value
        Else
            lev2 = Level2_Bar.Value
        End If

        ' A first start at minute 0 leaves no first segment, so level 1 is drawn at level 2's
        ' value.
        If (start1_time = 0) Then
            lev1 = lev2
        Else
            lev1 = Level1_Bar.Value
        End If

        ' Points run from the axis end leftward: the end X at the highest used level, then two
        ' points at each start time (the later level, then the earlier one) to draw a vertical
        ' step, and finally the axis start at level 1 and at 100. For three levels the points are
        ' (end, lev3), (start2, lev3), (start2, lev2), (start1, lev2), (start1, lev1), (first,
        ' lev1), (first, 100).
        Chart1.Series("Series1").Points.Clear()

        ' ComboBox1.Text is compared as a number; a count outside 2 to 5 adds none of these
        ' points, which leaves only the four points added after the If.
        If (ComboBox1.Text = 5) Then

            Chart1.Series("Series1").Points.AddXY(((total_minute - 1) / 60) / 24, lev5)
            Chart1.Series("Series1").Points.AddXY(start4_time, lev5)
            Chart1.Series("Series1").Points.AddXY(start4_time, lev4)
            Chart1.Series("Series1").Points.AddXY(start3_time, lev4)
            Chart1.Series("Series1").Points.AddXY(start3_time, lev3)
            Chart1.Series("Series1").Points.AddXY(start2_time, lev3)
            Chart1.Series("Series1").Points.AddXY(start2_time, lev2)
        ElseIf (ComboBox1.Text = 4) Then
            Chart1.Series("Series1").Points.AddXY(((total_minute - 1) / 60) / 24, lev4)
            Chart1.Series("Series1").Points.AddXY(start3_time, lev4)
            Chart1.Series("Series1").Points.AddXY(start3_time, lev3)
            Chart1.Series("Series1").Points.AddXY(start2_time, lev3)
            Chart1.Series("Series1").Points.AddXY(start2_time, lev2)
        ElseIf (ComboBox1.Text = 3) Then
            Chart1.Series("Series1").Points.AddXY(((total_minute - 1) / 60) / 24, lev3)
            Chart1.Series("Series1").Points.AddXY(start2_time, lev3)
            Chart1.Series("Series1").Points.AddXY(start2_time, lev2)
        ElseIf (ComboBox1.Text = 2) Then
            Chart1.Series("Series1").Points.AddXY(((total_minute - 1) / 60) / 24, lev2)
        End If

        Chart1.Series("Series1").Points.AddXY(start1_time, lev2)
        Chart1.Series("Series1").Points.AddXY(start1_time, lev1)
        Chart1.Series("Series1").Points.AddXY((first_minute / 60) / 24, lev1)
        Chart1.Series("Series1").Points.AddXY((first_minute / 60) / 24, 100)


        ' Minutes become HH:mm, and hours past 23 wrap, so 1500 is 25 hours and shows as "01:00".
        ' A changed text runs that box's TextChanged handler, which reads the time back; in
        ' profile 2 "01:00" gives 60, which the 0 to 600 rule turns back into 1500.
        Time1_TextBox.Text = Format(IIf(((Time1_Bar.Value \ 60) > 23), Time1_Bar.Value \ 60 - 24, Time1_Bar.Value \ 60), "00") + ":" + Format(Time1_Bar.Value Mod 60, "00")
        Time2_TextBox.Text = Format(IIf(((Time2_Bar.Value \ 60) > 23), Time2_Bar.Value \ 60 - 24, Time2_Bar.Value \ 60), "00") + ":" + Format(Time2_Bar.Value Mod 60, "00")
        Time3_TextBox.Text = Format(IIf(((Time3_Bar.Value \ 60) > 23), Time3_Bar.Value \ 60 - 24, Time3_Bar.Value \ 60), "00") + ":" + Format(Time3_Bar.Value Mod 60, "00")
        Time4_TextBox.Text = Format(IIf(((Time4_Bar.Value \ 60) > 23), Time4_Bar.Value \ 60 - 24, Time4_Bar.Value \ 60), "00") + ":" + Format(Time4_Bar.Value Mod 60, "00")

        ' The level boxes show the raw bar values, with no folding applied.
        Level1_TextBox.Text = Level1_Bar.Value
        Level2_TextBox.Text = Level2_Bar.Value
        Level3_TextBox.Text = Level3_Bar.Value
        Level4_TextBox.Text = Level4_Bar.Value
        Level5_TextBox.Text = Level5_Bar.Value

        Chart1.Series("Series2").Points.Clear()
        Chart1.Series("Series3").Points.Clear()
        ' Only profile 2 gets the midpoint label and lines; for the other profiles Series2 and
        ' Series3 stay empty after the clears above.
        If (ProfileSel = 2) Then
            Dim TempFinalValue As Double = 0

            p.Y = 250
            p.X = 382
            TempFinalValue = cTempMidpointData.FinalShiftMinutes
            ' A shift of -90 minutes shows "Time Shift" with "-01:30" on the next line: the hours
            ' come from Fix(90 / 60) = 1 and the minutes from 90 Mod 60 = 30.
            MidpointShift_Label.Text = "Time Shift" & vbNewLine & IIf(TempFinalValue < 0, "-", "") & Format(Fix(Math.Abs(TempFinalValue / 60)), "00") & ":" & Format(Math.Abs(TempFinalValue) Mod 60, "00")
            ' From X 382, the label moves 3/10 pixel per shift minute. A negative shift moves it
            ' left with a further 89 pixels, and a positive shift moves it right with a further
            ' 15: -90 gives 382 - (27 + 89) = 266, +90 gives 382 + 27 + 15 = 424, and zero gives
            ' 397.
            If TempFinalValue < 0 Then
                p.X = p.X - (Math.Abs(TempFinalValue) * 3 / 10 + 74 + 15)
            ElseIf TempFinalValue > 0 Then
                p.X = p.X + (TempFinalValue * 3 / 10 + 15)
            Else
                p.X = p.X + 15
            End If
            MidpointShift_Label.Location = p



            ' Series3 marks the middle of the axis range, (total_minute + first_minute) / 2
            ' converted to days. Series2 is the same line moved by the final shift minutes.
            Chart1.Series("Series2").Points.AddXY((total_minute + first_minute) / 60 / 24 / 2 + TempFinalValue / 60 / 24, 0)
            Chart1.Series("Series2").Points.AddXY((total_minute + first_minute) / 60 / 24 / 2 + TempFinalValue / 60 / 24, 100)
            Chart1.Series("Series3").Points.AddXY((total_minute + first_minute) / 60 / 24 / 2, 0)
            Chart1.Series("Series3").Points.AddXY((total_minute + first_minute) / 60 / 24 / 2, 100)
        End If

    End Sub






    ''' <summary>
    ''' Handles every level bar. Levels past the count in ComboBox1 take the last used level's
    ''' value, so with three levels and Level3 at 40, Level4 and Level5 become 40; a count of 5, or
    ''' text that is not 2 to 4, folds nothing.
    ''' </summary>
    Private Sub Level1_Bar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Level5_Bar.Scroll, Level4_Bar.Scroll, Level3_Bar.Scroll, Level2_Bar.Scroll, Level1_Bar.Scroll
        Select Case Val(ComboBox1.Text)
            Case 4
                Level5_Bar.Value = Level4_Bar.Value
            Case 3
                Level5_Bar.Value = Level3_Bar.Value
                Level4_Bar.Value = Level3_Bar.Value
            Case 2
                Level5_Bar.Value = Level2_Bar.Value
                Level4_Bar.Value = Level2_Bar.Value
                Level3_Bar.Value = Level2_Bar.Value
        End Select
        ' All five levels are stored under the current profile index, so each profile keeps its
        ' own levels when the profile is switched.
        cTempDimming.LevelBar1(cTempDimming.CurrentProfile) = Level1_Bar.Value
        cTempDimming.LevelBar2(cTempDimming.CurrentProfile) = Level2_Bar.Value
        cTempDimming.LevelBar3(cTempDimming.CurrentProfile) = Level3_Bar.Value
        cTempDimming.LevelBar4(cTempDimming.CurrentProfile) = Level4_Bar.Value
        cTempDimming.LevelBar5(cTempDimming.CurrentProfile) = Level5_Bar.Value
        draw_curve()

    End Sub


    ''' <summary>
    ''' Handles every time bar. The chain runs from Time1 to Time4 so that each start stays at or
    ''' after the one before it: with Time1 at 1200 and Time2 at 1100, Time2 becomes 1200 and its
    ''' text copies Time1's. A disabled bar always takes the previous value, so unused starts sit on
    ''' the last used one.
    ''' </summary>
    Private Sub Time1_Bar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time4_Bar.Scroll, Time3_Bar.Scroll, Time2_Bar.Scroll, Time1_Bar.Scroll
        If (Time1_Bar.Value > Time2_Bar.Value And Time2_Bar.Enabled = True) Or Time2_Bar.Enabled = False Then
            Time2_Bar.Value = Time1_Bar.Value
            Time2_TextBox.Text = Time1_TextBox.Text
        End If
        If (Time2_Bar.Value > Time3_Bar.Value And Time3_Bar.Enabled = True) Or Time3_Bar.Enabled = False Then
            Time3_Bar.Value = Time2_Bar.Value
            Time3_TextBox.Text = Time2_TextBox.Text
        End If
        If (Time3_Bar.Value > Time4_Bar.Value And Time4_Bar.Enabled = True) Or Time4_Bar.Enabled = False Then
            Time4_Bar.Value = Time3_Bar.Value
            Time4_TextBox.Text = Time3_TextBox.Text
        End If
        ' All four starts are saved under the current profile, including any that the chain moved,
        ' before the redraw.
        cTempDimming.TimeBar1(cTempDimming.CurrentProfile) = Time1_Bar.Value
        cTempDimming.TimeBar2(cTempDimming.CurrentProfile) = Time2_Bar.Value
        cTempDimming.TimeBar3(cTempDimming.CurrentProfile) = Time3_Bar.Value
        cTempDimming.TimeBar4(cTempDimming.CurrentProfile) = Time4_Bar.Value
        draw_curve()
    End Sub


    Private Sub Time1_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time1_TextBox.TextChanged
        Dim check_min As Integer
        Dim total_min As Integer

        ' Text is read as HHMM digits: "1830" gives 18*60 + 30 = 1110 minutes. Minutes over 59 are
        ' cut to 59, so "1875" gives 1139. Val stops at the first non-numeric character, and empty
        ' text gives 0. The colon is dropped: while the text is being set, Mono shows it here.
        If Val(Replace(Time1_TextBox.Text, ":", "")) Mod 100 > 59 Then
            check_min = 59
        Else
            check_min = Val(Replace(Time1_TextBox.Text, ":", "")) Mod 100
        End If

        total_min = Fix(Val(Replace(Time1_TextBox.Text, ":", "")) / 100) * 60 + check_min

        ' In profile 2 a time from 00:00 to 10:00 counts as the next day: "0230" gives 150, stored
        ' as 1590, which matches the wrapped HH:mm that draw_curve shows.
        If (cTempDimming.CurrentProfile = 2 And total_min >= 0 And total_min <= 600) Then
            total_min = total_min + 1440
        End If


        ' A time outside the bar's range takes the bar's limit, and the text is rewritten from the
        ' bar's current value, which runs this handler again for the new text.
        If total_min < Time1_Bar.Minimum Then
            total_min = Time1_Bar.Minimum
            Time1_TextBox.Text = Format(IIf(((Time1_Bar.Value \ 60) > 23), Time1_Bar.Value \ 60 - 24, Time1_Bar.Value \ 60), "00") + ":" + Format(Time1_Bar.Value Mod 60, "00")
        End If

        If total_min > Time1_Bar.Maximum Then
            total_min = Time1_Bar.Maximum
            Time1_TextBox.Text = Format(IIf(((Time1_Bar.Value \ 60) > 23), Time1_Bar.Value \ 60 - 24, Time1_Bar.Value \ 60), "00") + ":" + Format(Time1_Bar.Value Mod 60, "00")
        End If

        ' The bar takes the new time first; the chain below then moves later starts up to it if
        ' they fall behind.
        Time1_Bar.Value = total_min

        If (Time1_Bar.Value > Time2_Bar.Value And Time2_Bar.Enabled = True) Or Time2_Bar.Enabled = False Then
            Time2_Bar.Value = Time1_Bar.Value
            Time2_TextBox.Text = Time1_TextBox.Text
        End If
        If (Time2_Bar.Value > Time3_Bar.Value And Time3_Bar.Enabled = True) Or Time3_Bar.Enabled = False Then
            Time3_Bar.Value = Time2_Bar.Value
            Time3_TextBox.Text = Time2_TextBox.Text
        End If
        If (Time3_Bar.Value > Time4_Bar.Value And Time4_Bar.Enabled = True) Or Time4_Bar.Enabled = False Then
            Time4_Bar.Value = Time3_Bar.Value
            Time4_TextBox.Text = Time3_TextBox.Text
        End If

        ' Only TimeBar1 is stored here; a later box whose text the chain changes runs its own
        ' handler, which stores its own bar.
        cTempDimming.TimeBar1(cTempDimming.CurrentProfile) = Time1_Bar.Value

        ' Any error from the redraw is ignored here, and the handler returns normally.
        Try
            draw_curve()
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Parses, wraps for profile 2 and clamps in the same way as Time1_TextBox_TextChanged, for the
    ''' second start.
    ''' </summary>
    Private Sub Time2_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time2_TextBox.TextChanged
        Dim check_min As Integer
        Dim total_min As Integer

        If Val(Replace(Time2_TextBox.Text, ":", "")) Mod 100 > 59 Then
            check_min = 59
        Else
            check_min = Val(Replace(Time2_TextBox.Text, ":", "")) Mod 100
        End If

        total_min = Fix(Val(Replace(Time2_TextBox.Text, ":", "")) / 100) * 60 + check_min

        If (cTempDimming.CurrentProfile = 2 And total_min >= 0 And total_min <= 600) Then
            total_min = total_min + 1440
        End If

        If total_min < Time2_Bar.Minimum Then
            total_min = Time2_Bar.Minimum
            Time2_TextBox.Text = Format(IIf(((Time2_Bar.Value \ 60) > 23), Time2_Bar.Value \ 60 - 24, Time2_Bar.Value \ 60), "00") + ":" + Format(Time2_Bar.Value Mod 60, "00")
        End If

        If total_min > Time2_Bar.Maximum Then
            total_min = Time2_Bar.Maximum
            Time2_TextBox.Text = Format(IIf(((Time2_Bar.Value \ 60) > 23), Time2_Bar.Value \ 60 - 24, Time2_Bar.Value \ 60), "00") + ":" + Format(Time2_Bar.Value Mod 60, "00")
        End If

        Time2_Bar.Value = total_min

        ' The chain starts from Time1, so a Time2 typed earlier than Time1 is pulled up to it:
        ' with Time1 at 1200, "1900" gives 1140, so Time2 becomes 1200 and takes Time1's text.
        If (Time1_Bar.Value > Time2_Bar.Value And Time2_Bar.Enabled = True) Or Time2_Bar.Enabled = False Then
            Time2_Bar.Value = Time1_Bar.Value
            Time2_TextBox.Text = Time1_TextBox.Text
        End If
        If (Time2_Bar.Value > Time3_Bar.Value And Time3_Bar.Enabled = True) Or Time3_Bar.Enabled = False Then
            Time3_Bar.Value = Time2_Bar.Value
            Time3_TextBox.Text = Time2_TextBox.Text
        End If
        If (Time3_Bar.Value > Time4_Bar.Value And Time4_Bar.Enabled = True) Or Time4_Bar.Enabled = False Then
            Time4_Bar.Value = Time3_Bar.Value
            Time4_TextBox.Text = Time3_TextBox.Text
        End If

        cTempDimming.TimeBar2(cTempDimming.CurrentProfile) = Time2_Bar.Value

        Try
            draw_curve()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same steps for the third start; a Time3 below Time2 is raised to Time2 by the second link of
    ''' the chain, and Time4 follows if it falls behind.
    ''' </summary>
    Private Sub Time3_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time3_TextBox.TextChanged
        Dim check_min As Integer
        Dim total_min As Integer

        If Val(Replace(Time3_TextBox.Text, ":", "")) Mod 100 > 59 Then
            check_min = 59
        Else
            check_min = Val(Replace(Time3_TextBox.Text, ":", "")) Mod 100
        End If

        total_min = Fix(Val(Replace(Time3_TextBox.Text, ":", "")) / 100) * 60 + check_min


        If (cTempDimming.CurrentProfile = 2 And total_min >= 0 And total_min <= 600) Then
            total_min = total_min + 1440
        End If

        If total_min < Time3_Bar.Minimum Then
            total_min = Time3_Bar.Minimum
            Time3_TextBox.Text = Format(IIf(((Time3_Bar.Value \ 60) > 23), Time3_Bar.Value \ 60 - 24, Time3_Bar.Value \ 60), "00") + ":" + Format(Time3_Bar.Value Mod 60, "00")
        End If

        If total_min > Time3_Bar.Maximum Then
            total_min = Time3_Bar.Maximum
            Time3_TextBox.Text = Format(IIf(((Time3_Bar.Value \ 60) > 23), Time3_Bar.Value \ 60 - 24, Time3_Bar.Value \ 60), "00") + ":" + Format(Time3_Bar.Value Mod 60, "00")
        End If

        Time3_Bar.Value = total_min

        If (Time1_Bar.Value > Time2_Bar.Value And Time2_Bar.Enabled = True) Or Time2_Bar.Enabled = False Then
            Time2_Bar.Value = Time1_Bar.Value
            Time2_TextBox.Text = Time1_TextBox.Text
        End If
        If (Time2_Bar.Value > Time3_Bar.Value And Time3_Bar.Enabled = True) Or Time3_Bar.Enabled = False Then
            Time3_Bar.Value = Time2_Bar.Value
            Time3_TextBox.Text = Time2_TextBox.Text
        End If
        If (Time3_Bar.Value > Time4_Bar.Value And Time4_Bar.Enabled = True) Or Time4_Bar.Enabled = False Then
            Time4_Bar.Value = Time3_Bar.Value
            Time4_TextBox.Text = Time3_TextBox.Text
        End If

        cTempDimming.TimeBar3(cTempDimming.CurrentProfile) = Time3_Bar.Value

        Try
            draw_curve()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same steps for the fourth start; the last link raises Time4 to Time3 when it is earlier, and
    ''' always when Time4_Bar is disabled.
    ''' </summary>
    Private Sub Time4_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time4_TextBox.TextChanged
        Dim check_min As Integer
        Dim total_min As Integer

        If Val(Replace(Time4_TextBox.Text, ":", "")) Mod 100 > 59 Then
            check_min = 59
        Else
            check_min = Val(Replace(Time4_TextBox.Text, ":", "")) Mod 100
        End If


        total_min = Fix(Val(Replace(Time4_TextBox.Text, ":", "")) / 100) * 60 + check_min

        If (cTempDimming.CurrentProfile = 2 And total_min >= 0 And total_min <= 600) Then
            total_min = total_min + 1440
        End If

        If total_min < Time4_Bar.Minimum Then
            total_min = Time4_Bar.Minimum
            Time4_TextBox.Text = Format(IIf(((Time4_Bar.Value \ 60) > 23), Time4_Bar.Value \ 60 - 24, Time4_Bar.Value \ 60), "00") + ":" + Format(Time4_Bar.Value Mod 60, "00")
        End If

        If total_min > Time4_Bar.Maximum Then
            total_min = Time4_Bar.Maximum
            Time4_TextBox.Text = Format(IIf(((Time4_Bar.Value \ 60) > 23), Time4_Bar.Value \ 60 - 24, Time4_Bar.Value \ 60), "00") + ":" + Format(Time4_Bar.Value Mod 60, "00")
        End If

        Time4_Bar.Value = total_min

        If (Time1_Bar.Value > Time2_Bar.Value And Time2_Bar.Enabled = True) Or Time2_Bar.Enabled = False Then
            Time2_Bar.Value = Time1_Bar.Value
            Time2_TextBox.Text = Time1_TextBox.Text
        End If
        If (Time2_Bar.Value > Time3_Bar.Value And Time3_Bar.Enabled = True) Or Time3_Bar.Enabled = False Then
            Time3_Bar.Value = Time2_Bar.Value
            Time3_TextBox.Text = Time2_TextBox.Text
        End If
        If (Time3_Bar.Value > Time4_Bar.Value And Time4_Bar.Enabled = True) Or Time4_Bar.Enabled = False Then
            Time4_Bar.Value = Time3_Bar.Value
            Time4_TextBox.Text = Time3_TextBox.Text
        End If
        cTempDimming.TimeBar4(cTempDimming.CurrentProfile) = Time4_Bar.Value

        Try
            draw_curve()
        Catch
        End Try


    End Sub
#End Region

    ''' <summary>
    ''' The port is opened through DetectConnect and OpenDialog only while it is closed, and any
    ''' exception from either shows the error box. The demo dialog opens, modal and with its play
    ''' and stop buttons enabled, only if the port is open afterwards.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (SerialPort1.IsOpen <> True) Then

            Try
                DetectConnect()
                OpenDialog()
            Catch
                MsgBox("Open port error! Please recheck!", MsgBoxStyle.Critical, "COM Port Error")
            End Try

        End If

        If (SerialPort1.IsOpen = True) Then
            DemoForm.BT_PLAY_PAUSE.Enabled = True
            DemoForm.BT_STOP.Enabled = True
            DemoForm.ShowDialog()
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click 'lam gi o cai nay? -> change profile!
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '   this part contains function to reset value dimming parameters for each profile
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If ProfileSel = 2 Then
            ProfileSel = 0
        Else
            ProfileSel = ProfileSel + 1
        End If
        ' ProfileSel steps 0, 1, 2 and back to 0 on each click; the new value becomes the current
        ' profile in cTempDimming, and its name goes on the button.
        cTempDimming.CurrentProfile = ProfileSel
        Button2.Text = cTempDimming.ProfileName(cTempDimming.CurrentProfile)

        ' Profile 0 hides both the midpoint and the learning controls, profile 1 shows only the
        ' learning ones, and profile 2 shows both.
        If ProfileSel = 0 Then
            BT_Midpoint.Visible = False
            MidpointShift_Label.Visible = False
            LearningOnTime_ComboBox.Visible = False
            Label31.Visible = False
        End If
        If ProfileSel = 1 Then
            BT_Midpoint.Visible = False
            MidpointShift_Label.Visible = False
            LearningOnTime_ComboBox.Visible = True
            Label31.Visible = True
        End If
        If ProfileSel = 2 Then
            BT_Midpoint.Visible = True
            MidpointShift_Label.Visible = True
            LearningOnTime_ComboBox.Visible = True
            Label31.Visible = True
        End If


        ' The new profile's ranges and values go into the bars before the enable step and the
        ' redraw use them; InitialLevelAndTimeBars sets ComboBox1, and a changed index there runs
        ' ComboBox1_SelectedIndexChanged.
        LoadProfileParameters(cTempDimming.CurrentProfile)
        InitialLevelAndTimeBars()
        TextBox8.Text = Button2.Text
        draw_curve()

    End Sub

    ''' <summary>
    ''' Shows the level count of cTempDimming.LevelStage in ComboBox1 and enables only the bars and
    ''' boxes that the stage uses: level n, and the time that starts it, from a stage of n on.
    ''' </summary>
    Private Sub InitialLevelAndTimeBars()
        ' Stages 2 to 5 map to indexes 0 to 3; a changed index runs
        ' ComboBox1_SelectedIndexChanged, which calls this method again.
        ComboBox1.SelectedIndex = cTempDimming.LevelStage - 2

        ' Level 2 and Time1 are not disabled here, so every stage keeps at least two levels and
        ' one start.
        Level3_Bar.Enabled = cTempDimming.LevelStage >= 3
        Level3_TextBox.Enabled = Level3_Bar.Enabled
        Time2_Bar.Enabled = Level3_Bar.Enabled
        Time2_TextBox.Enabled = Level3_Bar.Enabled

        Level4_Bar.Enabled = cTempDimming.LevelStage >= 4
        Level4_TextBox.Enabled = Level4_Bar.Enabled
        Time3_Bar.Enabled = Level4_Bar.Enabled
        Time3_TextBox.Enabled = Level4_Bar.Enabled

        Level5_Bar.Enabled = cTempDimming.LevelStage >= 5
        Level5_TextBox.Enabled = Level5_Bar.Enabled
        Time4_Bar.Enabled = Level5_Bar.Enabled
        Time4_TextBox.Enabled = Level5_Bar.Enabled
    End Sub

    Private Sub Level1_TextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Level1_TextBox.Leave, Level2_TextBox.Leave, Level3_TextBox.Leave, Level4_TextBox.Leave, Level5_TextBox.Leave
        ' The typed level goes to its bar within the bar's 10 to 100, then the bar's own Scroll
        ' work follows: unused levels folded, cTempDimming stored, curve redrawn.
        Dim box As MaskedTextBox = CType(sender, MaskedTextBox)
        ' The bar is found by name among GroupBox10's controls, so Level3_TextBox maps to
        ' Level3_Bar; each bar must be a direct child of GroupBox10 under that name.
        Dim bar As TrackBar = CType(GroupBox10.Controls(box.Name.Replace("_TextBox", "_Bar")), TrackBar)
        ' Text outside the bar's range is clamped: "150" gives the Maximum, and "5" or empty text
        ' gives the Minimum.
        bar.Value = IIf(Val(box.Text) > bar.Maximum, bar.Maximum, IIf(Val(box.Text) < bar.Minimum, bar.Minimum, Val(box.Text)))
        Call Level1_Bar_Scroll(bar, e)
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        Try
            ' Items are level counts 2 to 5 in order, so index is value minus 2; out-of-range
            ' entries go to 2 or 5.
            ComboBox1.SelectedIndex = IIf(Val(ComboBox1.Text) > 5, 3, IIf(Val(ComboBox1.Text) < 2, 0, Val(ComboBox1.Text) - 2))
        Catch
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The level count: levels past it fold onto the last used one, the bars show the folded
        ' values with only the used ones enabled, and the fade steps follow the count.
        cTempDimming.LevelStage = ComboBox1.SelectedIndex + 2
        ' SetLevelStage runs before the bars are loaded, so LoadProfileParameters shows the values
        ' as SetLevelStage left them.
        Call cTempDimming.SetLevelStage(cTempDimming.LevelStage)
        Call InitialLevelAndTimeBars()
        Call LoadProfileParameters(cTempDimming.CurrentProfile)
        ' TextBox7 takes the new count, which rebuilds the interval grid with that many rows while
        ' the tab at index 5 is selected.
        TextBox7.Text = cTempDimming.LevelStage.ToString
        Call draw_curve()
    End Sub

    Private Sub BT_Midpoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Midpoint.Click
        ' The dialog's Cancel puts the location and shift back from these.
        tempTimeZone = cTempDimming.TimeZone
        tempLongitude = cTempDimming.Longitude
        tempLatitude = cTempDimming.Latitude
        tempMidNight = cTempDimming.MidNight
        tempKeyinMidPoint = cTempDimming.KeyinMidPoint
        tempKeyin = keyin
        ' The dialog is modal, so these saved copies stay unchanged until it closes.
        Call LoadMidpointDatatoObjects(cTempMidpointData)
        MidpointShiftDialog.ShowDialog()
    End Sub

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        ' CheckBox4 follows CheckBox11, and cTempOperatingTime.EOLAlertEnabled takes the same
        ' state.
        CheckBox4.Checked = CheckBox11.Checked
        cTempOperatingTime.EOLAlertEnabled = CheckBox11.Checked
    End Sub

    Private Sub TextBox15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged
        ' An emptied box keeps the last value until Leave puts it back.
        If TextBox15.Text <> "" Then
            ' Val reads only the leading digits, so "36x" stores 36.
            cTempOperatingTime.DriverWarranty = Val(TextBox15.Text)
        End If
    End Sub

    Private Sub TextBox15_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox15.Leave
        If TextBox15.Text = "" Then
            ' The stored value is written back into the emptied box, which runs TextChanged again
            ' with non-empty text.
            TextBox15.Text = cTempOperatingTime.DriverWarranty.ToString
        End If
    End Sub

    Private Sub DayLogInitialEnabled_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayLogInitialEnabled_CheckBox.CheckedChanged
        cTempDayLog.Enabled = DayLogInitialEnabled_CheckBox.Checked
    End Sub

    Private Sub DayLogInitialTime_NumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayLogInitialTime_NumericUpDown.ValueChanged
        cTempDayLog.InitialTime = DayLogInitialTime_NumericUpDown.Value
    End Sub

    ''' <summary>
    ''' Loads one profile's stored ranges and values into the bars. Minimums and maximums are set
    ''' before values, because a TrackBar throws on a Value outside its range. The Catch drops any
    ''' error, and every assignment after a failing one is skipped for this call.
    ''' </summary>
    Private Sub LoadProfileParameters(index As Integer)
        Try
            Time1_Bar.Minimum = cTempDimming.TimeBarMin1(index)
            Time2_Bar.Minimum = cTempDimming.TimeBarMin2(index)
            Time3_Bar.Minimum = cTempDimming.TimeBarMin3(index)
            Time4_Bar.Minimum = cTempDimming.TimeBarMin4(index)

            Time1_Bar.Maximum = cTempDimming.TimeBarMax1(index)
            Time2_Bar.Maximum = cTempDimming.TimeBarMax2(index)
            Time3_Bar.Maximum = cTempDimming.TimeBarMax3(index)
            Time4_Bar.Maximum = cTempDimming.TimeBarMax4(index)

            Time1_Bar.Value = cTempDimming.TimeBar1(index)
            Time2_Bar.Value = cTempDimming.TimeBar2(index)
            Time3_Bar.Value = cTempDimming.TimeBar3(index)
            Time4_Bar.Value = cTempDimming.TimeBar4(index)

            Level1_Bar.Value = cTempDimming.LevelBar1(index)
            Level2_Bar.Value = cTempDimming.LevelBar2(index)
            Level3_Bar.Value = cTempDimming.LevelBar3(index)
            Level4_Bar.Value = cTempDimming.LevelBar4(index)
            Level5_Bar.Value = cTempDimming.LevelBar5(index)
        Catch
        End Try
    End Sub

End Class
