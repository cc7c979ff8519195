Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

Module StartTests
    Sub Register()
        Add("job 1: start shows the main window with seven tabs and both curves", AddressOf StartShowsMainWindow)
    End Sub

    ''' <summary>The program's own start: My.Application creates its main form.</summary>
    Function StartedMainForm() As MainForm
        Dim app As New Global.SmartTimerDimmingProgram.My.MyApplication
        ' OnCreateMainForm is the protected hook the application framework calls at startup to
        ' pick the main form; invoking it by reflection builds that form without calling Run or
        ' starting the message loop.
        GetType(Global.SmartTimerDimmingProgram.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        ' MainForm is protected on WindowsFormsApplicationBase, so it is read by reflection once
        ' the hook has set it.
        Dim prop = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return CType(prop.GetValue(app), MainForm)
    End Function

    ''' <summary>A series' points as "x/y", x scaled (1440 turns the dimming chart's days into minutes).</summary>
    Function Points(chart As Chart, series As String, xScale As Double) As String
        ' Points keep series order and are joined by spaces; with xScale 1440 an X of 0.25 days
        ' rounds to 360, and only the first Y value is shown, as in 360/100.
        Return String.Join(" ", chart.Series(series).Points.Select(Function(p) Math.Round(p.XValue * xScale) & "/" & p.YValues(0)))
    End Function

    Sub StartShowsMainWindow()
        Dim f As MainForm = StartedMainForm()
        ' The started form must be the My.Forms default instance, so code reaching MainForm
        ' through My.Forms acts on this same window.
        Check(f Is Global.SmartTimerDimmingProgram.My.MyProject.Forms.MainForm, "the main form is MainForm's default instance")
        Check(f.Visible, "the main window is shown")
        Dim captions = f.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
        Same("Overview|AOC|CLO|Dimming Profile|Override|Fade Time|Life Time", String.Join("|", captions), "tabs")
        ' Hidden here means removed from the tab collection, so both pages must be absent, not
        ' merely invisible.
        Check(Not f.TabControl1.TabPages.Contains(f.TabPage8) And Not f.TabControl1.TabPages.Contains(f.TabPage9), "operating time and day log are hidden")
        Check(Not Application.OpenForms.Cast(Of Form).Any(Function(o) TypeOf o Is SplashScreen1), "the splash is closed")
        ' Profile 1 with four levels: 100 % to 06:00, 70 % to 07:00, 50 % to 11:00, then 70 %.
        Same("840/70 660/70 660/50 420/50 420/70 360/70 360/100 0/100 0/100", Points(f.Chart1, "Series1", 1440), "dimming curve")
        ' The default CLO ramp: 80 % rising to 100 % at 175, flat to 800.
        Same("0/80 0/80 44/85 88/90 131/95 175/100 800/100", Points(f.CLO_Chart, "Series1", 1), "CLO curve")
    End Sub
End Module
