' Previews and plays a dimming schedule built from MainForm's time and level track bars, stretched
' over the number of minutes in ComboBox1. draw_curve redraws a stepped level curve and a cursor
' at the elapsed time. Each Timer1 tick advances TimerSec, asks FindLevel which step the cursor is
' in, and calls SendPWM when that level differs from PrvLv. Playing needs MainForm's serial port
' to be open. If it is closed, the play click tries to connect first, and a tick stops the demo
' with an error.
Option Explicit On
Public Class DemoForm
    ''' <summary>
    ''' Elapsed demo seconds, from 0 up to ComboBox1.Text * 60. Stop, closing, a duration change and
    ''' replaying a finished run all reset it to 0.
    ''' </summary>
    Dim TimerSec As Integer = 0
    Public CurrentLv, PrvLv As Integer
    Private Sub DemoForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FindLevel()
        ' Aligning PrvLv with the level just found keeps the first comparison from seeing a change
        ' that never happened.
        PrvLv = CurrentLv
        CurrentProfile_Label.Text = MainForm.Button2.Text
        draw_curve()
    End Sub

    ''' <summary>
    ''' Stopping here disables Timer1, so no tick runs against a closing form.
    ''' </summary>
    Private Sub DemoForm_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TimerSec = 0
        DEMO_Stop()
        draw_curve()
    End Sub

    Private Sub DemoForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        MainForm.Show()
        Me.Close()
    End Sub
    Private Sub draw_curve()
        Dim v1, v2, v3, v4, v5 As Integer
        Dim firstMinute, lastMinute As Integer
        Dim t4, t3, t2, t1 As Double
        lastMinute = MainForm.Time1_Bar.Maximum
        firstMinute = MainForm.Time1_Bar.Minimum
        ''adjust origin 
        Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "mm:ss"
        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
        Chart1.ChartAreas("ChartArea1").AxisY.Interval = 10
        ''
        Chart1.ChartAreas("ChartArea1").AxisX.Maximum = ComboBox1.Text / 60 / 24
        Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0

        ''time_dimming
        t1 = 0.0006944444444 * (MainForm.Time1_Bar.Value - firstMinute) / (lastMinute - firstMinute) * ComboBox1.Text
        t2 = 0.0006944444444 * (MainForm.Time2_Bar.Value - firstMinute) / (lastMinute - firstMinute) * ComboBox1.Text
        t3 = 0.0006944444444 * (MainForm.Time3_Bar.Value - firstMinute) / (lastMinute - firstMinute) * ComboBox1.Text
        t4 = 0.0006944444444 * (MainForm.Time4_Bar.Value - firstMinute) / (lastMinute - firstMinute) * ComboBox1.Text

        If t4 >= 1.4167 Then
            v5 = v4
        Else
            v5 = MainForm.Level5_Bar.Value
        End If
        ' When two neighbouring switch times coincide and the later bar is enabled, the earlier
        ' level copies the later one, so no zero-width step of another height is drawn.
        If t4 = t3 And MainForm.Level5_Bar.Enabled = True Then
            v4 = v5
        Else
            v4 = MainForm.Level4_Bar.Value
        End If
        If t3 = t2 And MainForm.Level4_Bar.Enabled = True Then
            v3 = v4
        Else
            v3 = MainForm.Level3_Bar.Value
        End If

        If t2 = t1 And MainForm.Level3_Bar.Enabled = True Then
            v2 = v3
        Else
            ' With Level3 disabled and t2 equal to t1, levels 2 to 4 all take Level2's value.
            If t2 = t1 And MainForm.Level3_Bar.Enabled = False Then
                v3 = MainForm.Level2_Bar.Value
                v4 = MainForm.Level2_Bar.Value
                v2 = MainForm.Level2_Bar.Value
            Else
                v2 = MainForm.Level2_Bar.Value
            End If
        End If

        ' A first switch at the origin leaves level 1 with no width, so it copies level 2.
        If t1 = 0 Then
            v1 = v2
        Else
            v1 = MainForm.Level1_Bar.Value

        End If
        Chart1.Series("Series1").Points.Clear()


        ' MainForm.ComboBox1 picks how many steps are drawn. Points run from the range end back
        ' towards 0, and each switch time adds two points at one X to form a vertical edge.
        If MainForm.ComboBox1.Text = 5 Then
            Chart1.Series("Series1").Points.AddXY((lastMinute / 60 / 24), v5) ''adjust origin
            Chart1.Series("Series1").Points.AddXY(t4, v5)
            Chart1.Series("Series1").Points.AddXY(t4, v4)
            Chart1.Series("Series1").Points.AddXY(t3, v4)
            Chart1.Series("Series1").Points.AddXY(t3, v3)
            Chart1.Series("Series1").Points.AddXY(t2, v3)
            Chart1.Series("Series1").Points.AddXY(t2, v2)
        ElseIf MainForm.ComboBox1.Text = 4 Then
            Chart1.Series("Series1").Points.AddXY((lastMinute / 60 / 24), v4) ''adjust origin
            Chart1.Series("Series1").Points.AddXY(t3, v4)
            Chart1.Series("Series1").Points.AddXY(t3, v3)
            Chart1.Series("Series1").Points.AddXY(t2, v3)
            Chart1.Series("Series1").Points.AddXY(t2, v2)
        ElseIf MainForm.ComboBox1.Text = 3 Then
            Chart1.Series("Series1").Points.AddXY((lastMinute / 60 / 24), v3) ''adjust origin
            Chart1.Series("Series1").Points.AddXY(t2, v3)
            Chart1.Series("Series1").Points.AddXY(t2, v2)
        ElseIf MainForm.ComboBox1.Text = 2 Then
            Chart1.Series("Series1").Points.AddXY((lastMinute / 60 / 24), v2) ''adjust origin
        End If
        Chart1.Series("Series1").Points.AddXY(t1, v2)
        Chart1.Series("Series1").Points.AddXY(t1, v1)
        Chart1.Series("Series1").Points.AddXY(0, v1)
        ' The trail ends with a vertical edge at X = 0 up to 100.
        Chart1.Series("Series1").Points.AddXY(0, 100)

        ''draw timer bar
        Chart1.Series("Series2").Points.Clear()

        ' TimerSec / 60 / 60 / 24 turns seconds into a day fraction, so 90 s gives ≈ 0.00104.
        Chart1.Series("Series2").Points.AddXY(TimerSec / 60 / 60 / 24, CurrentLv)

        ''draw cursor line
        Chart1.Series("Series3").Points.Clear()

        ' Two points at the same X draw the playback cursor from 0 to 100.
        Chart1.Series("Series3").Points.AddXY(TimerSec / 60 / 60 / 24, 0)
        Chart1.Series("Series3").Points.AddXY(TimerSec / 60 / 60 / 24, 100)

    End Sub

    Private Sub BT_PLAY_PAUSE_Click(sender As Object, e As EventArgs) Handles BT_PLAY_PAUSE.Click

        With MainForm

            If .SerialPort1.IsOpen = True Then
                ' ImageIndex 0 means stopped or paused. Pausing only disables Timer1 and keeps
                ' TimerSec, so the next play resumes at that second.
                If BT_PLAY_PAUSE.ImageIndex = 0 Then
                    DEMO_Start()
                Else
                    BT_PLAY_PAUSE.ImageIndex = 0
                    Timer1.Enabled = False
                End If
            Else ''not connected
                Timer1.Enabled = False
                Try ''try connect
                    ' Any exception while connecting shows the port error, and Timer1 stays off.
                    .DetectConnect()
                    .OpenDialog()
                    If .SerialPort1.IsOpen Then ''connnected 
                        DEMO_Start()

                    End If

                Catch

                    MsgBox("Open port error! Please recheck!", MsgBoxStyle.Critical, "COM Port Error")

                End Try
            End If
        End With

    End Sub
    Private Sub DEMO_Start()
        BT_PLAY_PAUSE.ImageIndex = 1
        ' Only a run that reached its full length restarts from 0. ComboBox1 is locked so the
        ' duration cannot change mid-run.
        If TimerSec = ComboBox1.Text * 60 Then
            TimerSec = 0
        End If
        Timer1.Enabled = True
        ComboBox1.Enabled = False
    End Sub
    Private Sub BT_STOP_Click(sender As Object, e As EventArgs) Handles BT_STOP.Click

        TimerSec = 0
        DEMO_Stop()
        draw_curve()
    End Sub

    ''' <summary>
    ''' Recomputing the level and copying it into PrvLv means the next tick starts with no pending
    ''' change.
    ''' </summary>
    Private Sub DEMO_Stop()
        BT_PLAY_PAUSE.ImageIndex = 0
        Timer1.Enabled = False
        ComboBox1.Enabled = True
        FindLevel()
        PrvLv = CurrentLv
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        TimerSec = 0
        draw_curve()
    End Sub

    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox1.TextChanged
        Try
            ' Clamps typed text to index 0–4: above 5 gives 4, below 1 gives 0, otherwise the
            ' value minus 1. For example, "3" selects index 2. A failing assignment is ignored.
            ComboBox1.SelectedIndex = IIf(Val(ComboBox1.Text) > 5, 4, IIf(Val(ComboBox1.Text) < 1, 0, Val(ComboBox1.Text) - 1))
        Catch
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ''check connection

        If MainForm.SerialPort1.IsOpen = True Then
            ' At the end of the duration the demo either stops, or wraps to 0 when Repeat is
            ' checked.
            If TimerSec < ComboBox1.Text * 60 Then
                TimerSec += 1
            Else
                If CHK_Repeat.Checked = False Then
                    BT_PLAY_PAUSE.ImageIndex = 0
                    Timer1.Enabled = False
                    ComboBox1.Enabled = True
                Else
                    TimerSec = 0
                End If


            End If
            ''find level
            FindLevel()
            draw_curve()
            ' Forcing PrvLv to 0 at the first second makes each run send its opening level, unless
            ' that level is itself 0.
            If TimerSec = 1 Then
                PrvLv = 0

            End If
            ''send Pwm on level change
            If CurrentLv <> PrvLv Then
                SendPWM()

            End If

        Else
            ' A lost port also disables MainForm's WriteTimer before the demo stops and reports.
            MainForm.WriteTimer.Enabled = False
            DEMO_Stop()
            MsgBox("DEMO Error! Please recheck the connection!", MsgBoxStyle.Critical, "DEMO Error")
        End If

    End Sub
    ''' <summary>
    ''' Maps elapsed seconds onto Time1_Bar's range: 150 s of 5 minutes over range 0..100 gives 50.
    ''' The nested tests then pick the level of the earliest switch at or after that position, or
    ''' Level5 past Time4. This gives the right step only when Time1 to Time4 ascend.
    ''' </summary>
    Sub FindLevel()
        Dim time_pos As Integer
        Dim CurrentLv_temp As Integer
        time_pos = TimerSec / (ComboBox1.Text * 60) * (MainForm.Time1_Bar.Maximum - MainForm.Time1_Bar.Minimum)
        CurrentLv_temp = MainForm.Level5_Bar.Value

        If time_pos <= MainForm.Time4_Bar.Value - MainForm.Time4_Bar.Minimum Then
            CurrentLv_temp = MainForm.Level4_Bar.Value

            If time_pos <= MainForm.Time3_Bar.Value - MainForm.Time3_Bar.Minimum Then
                CurrentLv_temp = MainForm.Level3_Bar.Value

                If time_pos <= MainForm.Time2_Bar.Value - MainForm.Time2_Bar.Minimum Then
                    CurrentLv_temp = MainForm.Level2_Bar.Value

                    If time_pos <= MainForm.Time1_Bar.Value - MainForm.Time1_Bar.Minimum Then
                        CurrentLv_temp = MainForm.Level1_Bar.Value


                    End If


                End If

            End If
        End If
        ' The old level moves to PrvLv before CurrentLv is replaced, so callers can detect a
        ' change.
        PrvLv = CurrentLv
        CurrentLv = CurrentLv_temp

    End Sub
    ''' <summary>
    ''' Sends nothing itself. It enables MainForm.WriteTimer with poll_step set to DimmingDemo and
    ''' clears both serial buffers first.
    ''' </summary>
    Sub SendPWM()
        MainForm.WriteTimer.Enabled = True
        MainForm.poll_step = MainForm.WriteCommandTypeEnum.DimmingDemo
        MainForm.SerialPort1.DiscardInBuffer()
        MainForm.SerialPort1.DiscardOutBuffer()
    End Sub
End Class
