' Builds the main settings window by loading every settings object into a paired cTemp copy and
' keeping the controls and those copies in step. The constructor plays the splash fade, reads each
' object into its twin, draws the dimming and CLO curves, and scans serial ports. The Connect
' button scans again and lists the ports it found in Dialog1. CLO rows flow from ComboBox2 and
' TextBox6 into DataGridView1, cTempCLO and CLO_Chart, and readingFile stops those handlers from
' writing back while data is being loaded. Fade intervals are kept equal across TrackBar2 to
' TrackBar6, DataGridView2 and cTempFadeTime.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each settings object has a cTemp twin that the constructor passes to its Read. The handlers
    ''' below edit only the cTemp copies.
    ''' </summary>
    Friend cProject As New ProjectClass
    Friend cTempProject As New ProjectClass
    Friend cAOC As New AOCClass
    Friend cTempAOC As New AOCClass
    Friend cCLO As New CLOClass
    Friend cTempCLO As New CLOClass
    Friend cDimming As New DimmingClass
    Friend cTempDimming As New DimmingClass
    Friend cMidpointData As New MidpointDataClass
    Friend cTempMidpointData As New MidpointDataClass
    Friend cOverride As New OverrideClass
    Friend cTempOverride As New OverrideClass
    Friend cFadeTime As New FadeTimeClass
    Friend cTempFadeTime As New FadeTimeClass
    Friend cLifeTime As New LifeTimeClass
    Friend cTempLifeTime As New LifeTimeClass
    Friend cOperatingTime As New OperatingTimeClass
    Friend cTempOperatingTime As New OperatingTimeClass
    Friend cDayLog As New DayLogClass
    Friend cTempDayLog As New DayLogClass
    Dim cFileHandle As New FileHandleClass
    Dim cCommand As New CommandClass

    Public flag As Integer = 0
    Dim retryPollStep As Integer = 0
    Dim nextPollStep As Integer = 0
    Dim recv_data(50) As Byte
    Dim write_buf(20) As Byte
    Dim ComErrorCnt As Integer = 0
    Dim ComPortItem(10) As String
    Dim Level(5) As Integer
    Dim Time(4) As Integer
    Dim ProfileSel As Integer = 1
    ''' <summary>
    ''' Set to 1 by the first Activated fade, so that later activations skip it.
    ''' </summary>
    Dim StartupFlag As Integer = 0
    Dim CommandName As String = "" ' 20150915
    Dim ReadErrorMessage As Boolean = False ' 20150915
    Dim WriteErrorMessage As Boolean = False ' 20150915

    Dim tempDimmingSendCommand As Boolean = False
    ''' <summary>
    ''' While True, the CLO combo, checkbox and grid handlers skip their writes into cTempCLO and
    ''' skip the row check, so filling controls from data does not change the data.
    ''' </summary>
    Dim readingFile As Boolean = False

    Friend keyin As Boolean = True
    ' [Add]20150818 edit start
    Friend tempTimeZone As Double = 0
    Friend tempLongitude As Double = 0
    Friend tempLatitude As Double = 0
    Friend tempMidNight As Double = 0
    Friend tempKeyinMidPoint As Integer = 0
    Friend tempKeyin As Boolean = True

    ''' <summary>
    ''' The order of steps matters: every Read runs before draw_curve and DrawCLOCurve, so the
    ''' charts plot the loaded tables, and the port scan runs last, after Show.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        '-----------------------------------------------------------
        ' New Version Splash
        Call ShowSplashScreen()
        '-----------------------------------------------------------

        ' [Setup control panel]
        Me.TabControl1.TabPages.Remove(TabPage8)
        Me.TabControl1.TabPages.Remove(TabPage9)

        Call cProject.Read(cTempProject)
        Call cAOC.Read(cTempAOC)
        Call cCLO.Read(cTempCLO)
        Call cOverride.Read(cTempOverride)
        Call cDimming.SetLevelStage(4)
        Call cDimming.Read(cTempDimming)
        ' Profile 1 matches ProfileSel's starting value.
        Call LoadProfileParameters(1)
        Call InitialLevelAndTimeBars()
        Call cMidpointData.Read(cTempMidpointData)
        Call cFadeTime.Read(cTempFadeTime)
        Call cLifeTime.Read(cTempLifeTime)
        Call cOperatingTime.Read(cTempOperatingTime)
        Call cDayLog.Read(cTempDayLog)

        Call draw_curve()
        Call DrawCLOCurve()
        Me.Show()

        ' [Bring to Top]
        Me.TopMost = True
        Dim control_Tp As New System.Windows.Forms.ToolTip
        ' The 10~100 hint matches the range that TextBox4's handlers clamp to.
        control_Tp.SetToolTip(TextBox4, "Input: 10~100")
        control_Tp.AutomaticDelay = 100
        DetectConnect()
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Runs on the UI thread before the main form is shown, so DoEvents is what lets the splash
    ''' repaint between steps. The opacity is capped at 1, so in the first loop n=10 already reaches
    ''' full opacity, and the other 30 steps of 60 ms hold it for about 1.8 s. The second loop then
    ''' fades it out in 11 steps of 50 ms.
    ''' </summary>
    Private Sub ShowSplashScreen()
        ' [Splash Control]
        SplashScreen1.Show()
        Application.DoEvents()
        For n = 1 To 40 Step 1
            SplashScreen1.Opacity = n * 0.1
            Application.DoEvents()
            Threading.Thread.Sleep(60)
        Next n
        For n = 10 To 0 Step -1
            SplashScreen1.Opacity = n * 0.1
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next n
        SplashScreen1.Close()
    End Sub

    ''' <summary>
    ''' Fills ComPortItem from slot 0 upward with the ports that could actually be opened. Each port
    ''' is opened and closed at once, only to probe it.
    ''' </summary>
    Public Sub DetectConnect()
        Dim j As Integer
        Dim COM_NOW As Boolean = 0 ' 20150820
        j = 0
        ' Empties slots 0 to 9, so names from an earlier scan do not stay behind.
        System.Array.Clear(ComPortItem, 0, 10)
        ' Errors before the loop, for example from GetPortNames, go to J1, which leaves slot 0
        ' empty, and OpenDialog then reports that no port was found.
        On Error GoTo J1
        With SerialPort1
            For Each comName As String In System.IO.Ports.SerialPort.GetPortNames()
                .PortName = comName
                ' Inside the loop a failed Open goes to J instead.
                On Error GoTo J
                .Open()
                ' COM_NOW is still 0 only when Open did not raise an error, so only ports that
                ' opened are listed.
                If COM_NOW = 0 Then ' 20150820
                    .Close()
                    ComPortItem(j) = (comName)
                    j = j + 1
                End If
                ' Reset so that the next port starts unflagged.
                COM_NOW = 0
            Next
' Resume Next continues with the statement after the failed Open, which is the If test, so a busy
' or missing port is flagged and skipped.
J:          COM_NOW = 1
            Resume Next
        End With

        Dialog1.ComPortBox.SelectedIndex = 0
        Exit Sub
J1:     ComPortItem(0) = ""
    End Sub

    ''' <summary>
    ''' Fades the main window in from 0.1 to 1.0 in 10 steps of 50 ms. StartupFlag is set inside the
    ''' loop because DoEvents can raise Activated again, and that second call must return at once.
    ''' </summary>
    Private Sub MainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If StartupFlag = 1 Then
            Exit Sub
        End If
        For i = 1 To 10 Step 1
            StartupFlag = 1
            Me.Opacity = i * 0.1
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next i
    End Sub

    ''' <summary>
    ''' Scans again before every dialog, so ports plugged in since startup appear. Any exception
    ''' from either step shows the port error.
    ''' </summary>
    Private Sub Connect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect_Button.Click, ConnectorToolStripMenuItem.Click
        Try
            DetectConnect()
            OpenDialog()
        Catch
            MsgBox("Open port error! Please recheck!", MsgBoxStyle.Critical, "COM Port Error")
        End Try
    End Sub

    Private Sub DisConnect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisConnect_Button.Click, DisConnectorToolStripMenuItem.Click
        CloseCom()
    End Sub

    ''' <summary>
    ''' Copies the non-empty names into the dialog's list. The dialog opens only when slot 0 has a
    ''' name, which is enough because DetectConnect fills the slots from 0 upward.
    ''' </summary>
    Public Sub OpenDialog()
        Dim i As Integer = 0
        Try
            Dialog1.ComPortBox.Items.Clear()
            For i = 0 To 9 Step 1
                If ComPortItem(i) <> "" Then
                    Dialog1.ComPortBox.Items.Add(ComPortItem(i))
                End If
            Next i
            If ComPortItem(0) <> "" Then
                Dialog1.ComPortBox.SelectedIndex = 0
                Dialog1.ShowDialog()
            Else
                MsgBox("Can not find COM Port !", MsgBoxStyle.Critical, "Error")
            End If
        Catch
            ' The message names the port at the list's current selection.
            MsgBox(" Open port : " & ComPortItem(Dialog1.ComPortBox.SelectedIndex) & " was rejected! Please recheck!", MsgBoxStyle.Critical, "COM Port Error")
        End Try
    End Sub

    Public Sub CloseCom()
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
    End Sub
    ' ###################################################
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Index 2 is the CLO tab. The grid is filled from cTempCLO only the first time the tab is
        ' shown, with Division rows: Division 5 adds rows 0 to 4. A Division outside 1 to 16 never
        ' meets the exit, so all 16 rows are added.
        If TabControl1.SelectedIndex = 2 Then
            ' [CLO Setting]

            If DataGridView1.RowCount = 0 Then
                Dim i As Integer
                For i = 0 To 15 Step 1
                    Me.DataGridView1.Rows.Add(cTempCLO.WorkTime(i), cTempCLO.CLOFactor(i))
                    If i = cTempCLO.Division - 1 Then
                        Exit For
                    End If
                Next i

                DataGridView1.ClearSelection()
                ' Ends the edit Mono begins on the first cell as rows are added, so a click picks a cell.
                DataGridView1.CancelEdit()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Passes digits and control keys such as Backspace and drops every other key, '-' and '.'
    ''' included. EditingControl is in the list so that a grid cell being edited gets the same
    ''' filter.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress, TextBox16.KeyPress, TextBox15.KeyPress, TextBox9.KeyPress, TextBox6.KeyPress, TextBox4.KeyPress, TextBox3.KeyPress, EditingControl.KeyPress, Level1_TextBox.KeyPress, Level2_TextBox.KeyPress, Level3_TextBox.KeyPress, Level4_TextBox.KeyPress, Level5_TextBox.KeyPress

        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        cTempProject.ClientName = TextBox1.Text

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

        cTempProject.ProjectName = TextBox2.Text

    End Sub

    ''' <summary>
    ''' Unchecking resets the percent to 100 and the current to "N/A". Those text writes raise the
    ''' TextBox handlers, so cTempAOC.CurrentmA becomes Val("N/A"), which is 0.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

        CheckBox1.Checked = CheckBox5.Checked
        cTempAOC.Enabled = CheckBox5.Checked

        If CheckBox5.Checked = True Then
            Label12.Enabled = True
            Label13.Enabled = True
            Label14.Enabled = True
            TextBox3.Enabled = True
            TextBox4.Enabled = True
            TextBox5.Enabled = True
            TrackBar1.Enabled = True
            AOCCurrentBar_Label.Enabled = True
            Call Update_AOC()

        Else
            Label12.Enabled = False
            Label13.Enabled = False
            Label14.Enabled = False
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            TextBox5.Enabled = False
            TrackBar1.Enabled = False
            AOCCurrentBar_Label.Enabled = False
            TrackBar1.Value = 100
            TextBox4.Text = TrackBar1.Value
            TextBox3.Text = "N/A"
            Call Update_AOC()
        End If

    End Sub

    ''' <summary>
    ''' Clamps the box when the mouse moves over it: "5" becomes "10", and that write raises
    ''' TextChanged, which applies 10 to the bar and to cTempAOC.
    ''' </summary>
    Private Sub TextBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseMove
        If Val(TextBox4.Text) < 10 Then
            TextBox4.Text = "10"
        ElseIf Val(TextBox4.Text) > 100 Then
            TextBox4.Text = "100"

        Else
            TrackBar1.Value = Val(TextBox4.Text)
            TextBox4.Text = TrackBar1.Value.ToString
            Try
                cTempAOC.CurrentPercent = Val(TextBox4.Text)
            Catch
            End Try
            Call Update_AOC()
        End If
    End Sub

    ''' <summary>
    ''' In-range text moves the bar and is written back in plain form, so "050" becomes "50". Text
    ''' above 100 is forced to 100, and the new text raises this handler again and is stored. Text
    ''' below 10 is left as typed, so the user can pass through "5" on the way to "50".
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

        If Val(TextBox4.Text) >= 10 And Val(TextBox4.Text) <= 100 Then
            TrackBar1.Value = Val(TextBox4.Text)
            TextBox4.Text = TrackBar1.Value.ToString
            Try
                cTempAOC.CurrentPercent = Val(TextBox4.Text)
            Catch
            End Try
            Call Update_AOC()
        ElseIf Val(TextBox4.Text) > 100 Then
            TrackBar1.Value = 100
            TextBox4.Text = TrackBar1.Value.ToString
            Call Update_AOC()
        End If

    End Sub

    ''' <summary>
    ''' The text write raises TextBox4_TextChanged, which stores the percent in cTempAOC.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        TextBox4.Text = TrackBar1.Value
        Call Update_AOC()
    End Sub

    ''' <summary>
    ''' Val reads only the leading number, so "N/A" or an empty box stores 0 mA.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        TextBox4.Text = TrackBar1.Value
        Try
            cTempAOC.CurrentmA = Val(TextBox3.Text)
        Catch
        End Try
        Call Update_AOC()
    End Sub

    ''' <summary>
    ''' "N/A" is a placeholder. It is cleared when the box takes focus and put back if the box is
    ''' left empty.
    ''' </summary>
    Private Sub TextBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Enter

        If TextBox3.Text = "N/A" Then
            TextBox3.Text = ""
        End If

    End Sub

    Private Sub TextBox3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Leave

        If TextBox3.Text = "" Then
            TextBox3.Text = "N/A"
        End If

    End Sub

    ''' <summary>
    ''' Output current = rated current × percent / 100. For example, 700 mA at 60 % shows 420. "N/A"
    ''' in the rated box gives "N/A" here.
    ''' </summary>
    Public Sub Update_AOC()

        Dim AOCState As String

        If TextBox3.Text <> "N/A" Then
            TextBox5.Text = (Val(TextBox3.Text) * Val(TextBox4.Text)) / 100

        Else
            TextBox5.Text = "N/A"
        End If

        If CheckBox5.Checked = True Then
            AOCState = "ENABLED"
        Else
            AOCState = "DISABLED"
        End If

        Label20.Text = "● AOC is " & AOCState & " now, " & TrackBar1.Value.ToString & "% of rated current. (To change setup, please go to AOC section.)"

    End Sub

    ''' <summary>
    ''' The grid and cTempCLO are rebuilt from the new count and redrawn before Division is stored.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        If Not readingFile Then
            Call UpdateCLODataGridViewValue()
            Call DrawCLOCurve()
            cTempCLO.Division = Val(ComboBox2.Text)
        End If

    End Sub

    ''' <summary>
    ''' Maps a typed count n to index n−2, held within 0 to 14: "7" selects index 5, "20" selects 14
    ''' and "1" selects 0. An error from setting the index is ignored.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        If Not readingFile Then
            Try
                ComboBox2.SelectedIndex = IIf(Val(ComboBox2.Text) > 16, 14, IIf(Val(ComboBox2.Text) < 2, 0, Val(ComboBox2.Text) - 2))
            Catch

            End Try
        End If
    End Sub

    Private WithEvents EditingControl As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Both grids share one captured editor, so the KeyPress digit filter follows whichever cell is
    ''' being edited.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing, DataGridView2.EditingControlShowing
        EditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
    End Sub

    ''' <summary>
    ''' Builds the default table: the factor rises from 80 to 100 over Division points, and the work
    ''' time starts at TextBox6 and adds 219/Division per row. For Division 5 and a start of 0, the
    ''' factors are 80, 85, 90, 95, 100 and the times are 0, 44, 88, 131, 175, rounded when stored
    ''' as Integer.
    ''' </summary>
    Private Sub UpdateCLODataGridViewValue()

        Dim clofactor As Integer = 0
        Dim workTime As Integer = 0
        ' Mono begins an edit as rows are added to the shown grid; left open, the clear throws.
        DataGridView1.CancelEdit()
        DataGridView1.CurrentCell = Nothing
        DataGridView1.Rows.Clear()
        For i As Integer = 0 To 15
            ' The factor climbs 20 points over Division−1 steps, and the next line caps it at 100.
            clofactor = (i * 20 / (Val(ComboBox2.Text) - 1)) + 80
            clofactor = IIf(clofactor > 100, 100, clofactor)     'Get percent
            ' The time is updated only for rows inside the count, so the rows past it keep the
            ' last row's time.
            If i <= Val(ComboBox2.Text) - 1 Then
                workTime = Val(TextBox6.Text) + (i * 219 / Val(ComboBox2.Text)) 'Get workTime
            End If
            If i = 0 Then
                Me.DataGridView1.Rows.Add(workTime, clofactor)
                ' While a file is being read, only the grid is refilled, and cTempCLO keeps the
                ' values that were read.
                If Not readingFile Then

                    cTempCLO.WorkTime(i) = workTime
                    cTempCLO.CLOFactor(i) = clofactor
                End If
            ElseIf i >= Val(ComboBox2.Text) - 1 Then
                If i = Val(ComboBox2.Text) - 1 Then
                    Me.DataGridView1.Rows.Add(workTime, 100)
                End If
                If Not readingFile Then
                    cTempCLO.WorkTime(i) = workTime
                    cTempCLO.CLOFactor(i) = 100
                End If
            Else  '0 < i < Division
                Me.DataGridView1.Rows.Add(workTime, clofactor)
                If Not readingFile Then
                    cTempCLO.WorkTime(i) = workTime
                    cTempCLO.CLOFactor(i) = clofactor
                End If
            End If

        Next i
        ' Ends any edit begun by the Rows.Add calls above.
        DataGridView1.CancelEdit()

    End Sub

    ''' <summary>
    ''' Like UpdateCLODataGridViewValue, except that row 0 comes from the stored cTempCLO values
    ''' instead of the computed ramp.
    ''' </summary>
    Private Sub AddCLODataGridViewValue()

        Dim clofactor As Integer = 0
        Dim workTime As Integer = 0
        ' Mono begins an edit as rows are added to the shown grid; left open, the clear throws.
        DataGridView1.CancelEdit()
        DataGridView1.CurrentCell = Nothing
        DataGridView1.Rows.Clear()
        For i As Integer = 0 To 15

            If i <= Val(ComboBox2.Text) - 1 Then     'Get worktime
                workTime = Val(TextBox6.Text) + (i * 219 / Val(ComboBox2.Text)) 'Get workTime
            End If
            If i = 0 Then
                Me.DataGridView1.Rows.Add(cTempCLO.WorkTime(i), cTempCLO.CLOFactor(i))
            ElseIf i >= Val(ComboBox2.Text) - 1 Then
                If i = Val(ComboBox2.Text) - 1 Then
                    Me.DataGridView1.Rows.Add(workTime, 100)
                End If
                If Not readingFile Then
                    cTempCLO.WorkTime(i) = workTime
                    cTempCLO.CLOFactor(i) = 100
                End If
            Else '0 < i < Division
                Me.DataGridView1.Rows.Add(workTime, clofactor)
                If Not readingFile Then
                    cTempCLO.WorkTime(i) = workTime
                    cTempCLO.CLOFactor(i) = clofactor
                End If
            End If

        Next i
    End Sub

    ''' <summary>
    ''' Checks the whole table on every edit. Each time is held within 0 to 800 and not below the
    ''' previous row's time, and each factor within 10 to 100 and not below the previous row's
    ''' factor. Times 0, 50, 30 become 0, 50, 50, and factors 80, 120, 90 become 80, 100, 100. Row
    ''' 0's time is then forced to TextBox9's value.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim i As Integer
        ' Static, so the guard keeps its value between calls while the check's own cell writes
        ' raise this event again.
        Static checking As Boolean
        ' Mono raises this event for the grid's own writes as well, each added row included: only
        ' a whole table is checked, not while values are being loaded, and the check's own writes
        ' do not start it again.
        If e.RowIndex >= 0 And DataGridView1.RowCount >= Val(ComboBox2.Text) And Not readingFile And Not checking Then
            checking = True
            For i = 0 To Val(ComboBox2.Text) - 1 Step 1
                DataGridView1.Rows(i).Cells(0).Value = ValideLEDWorkTime(DataGridView1.Rows(i).Cells(0).Value, 0)
                If i = 0 Then
                    DataGridView1.Rows(i).Cells(0).Value = ValideLEDWorkTime(0, DataGridView1.Rows(i).Cells(0).Value)
                    If DataGridView1.Rows(i).Cells(0).Value <> Val(TextBox9.Text) Then
                        DataGridView1.Rows(i).Cells(0).Value = Val(TextBox9.Text)
                    End If
                    DataGridView1.Rows(i).Cells(1).Value = ValideCLOFactor(DataGridView1.Rows(i).Cells(1).Value, 10)
                Else
                    DataGridView1.Rows(i).Cells(0).Value = ValideLEDWorkTime(DataGridView1.Rows(i).Cells(0).Value, DataGridView1.Rows(i - 1).Cells(0).Value)
                    DataGridView1.Rows(i).Cells(1).Value = ValideCLOFactor(DataGridView1.Rows(i).Cells(1).Value, DataGridView1.Rows(i - 1).Cells(1).Value)
                End If

                cTempCLO.WorkTime(i) = DataGridView1.Rows(i).Cells(0).Value
                cTempCLO.CLOFactor(i) = DataGridView1.Rows(i).Cells(1).Value
            Next i

            ' Rows past the count repeat the last defined point, so cTempCLO keeps all 16 entries
            ' filled.
            If Val(ComboBox2.Text) < 16 Then
                For i = Val(ComboBox2.Text) To 15
                    cTempCLO.WorkTime(i) = cTempCLO.WorkTime(i - 1)
                    cTempCLO.CLOFactor(i) = cTempCLO.CLOFactor(i - 1)
                Next i
            End If
            checking = False
        End If

        ' The curve is redrawn after every change, and errors from drawing are ignored.
        Try
            Call DrawCLOCurve()

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The range check comes before the comparison, so 5 against 50 returns 10, while 40 against 50
    ''' returns 50.
    ''' </summary>
    Private Function ValideCLOFactor(ByVal value As Integer, ByVal compareValue As Integer) As Integer

        If value < 10 Then
            Return 10
        ElseIf value > 100 Then
            Return 100
        Else
            Return IIf(value < compareValue, compareValue, value)
        End If

    End Function

    ''' <summary>
    ''' The upper bound of 800 matches the chart's X-axis maximum.
    ''' </summary>
    Private Function ValideLEDWorkTime(ByVal value As Integer, ByVal compareValue As Integer) As Integer

        If value < 0 Then
            Return 0
        ElseIf value > 800 Then
            Return 800
        Else
            Return IIf(value < compareValue, compareValue, value)
        End If

    End Function

    ''' <summary>
    ''' Unchecking resets the table to the 5-point default ramp.
    ''' </summary>
    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged

        If Not readingFile Then
            CheckBox3.Checked = CheckBox14.Checked

            If CheckBox14.Checked = True Then
                ComboBox2.Enabled = True
                DataGridView1.Enabled = True
            Else
                ComboBox2.Enabled = False
                DataGridView1.Enabled = False
                ' This write raises ComboBox2's handlers, which select index 3 and rebuild. The
                ' explicit calls below make the rebuild happen even when index 3 was already
                ' selected and no index event fires.
                ComboBox2.Text = 5
                Call UpdateCLODataGridViewValue()
                Call DrawCLOCurve()
                DataGridView1.ClearSelection()
                cTempCLO.Division = Val(ComboBox2.Text)
            End If
            cTempCLO.Enabled = CheckBox14.Checked
        End If
    End Sub

    ''' <summary>
    ''' Plots (0, first factor), then each stored point up to and including the first one that
    ''' reaches 100, then (800, 100). The default 5-point table gives (0,80), (0,80), (44,85),
    ''' (88,90), (131,95), (175,100) and (800,100). If no factor reaches 100, all 16 points are
    ''' plotted.
    ''' </summary>
    Public Sub DrawCLOCurve()

        CLO_Chart.ChartAreas("ChartArea1").AxisY.Maximum = 100
        CLO_Chart.ChartAreas("ChartArea1").AxisY.Minimum = 0
        CLO_Chart.ChartAreas("ChartArea1").AxisY.Interval = 10
        CLO_Chart.ChartAreas("ChartArea1").AxisX.Maximum = 800
        ' The X axis starts at the first work time, so the lead-in point at 0 lies on or left of
        ' the axis start.
        CLO_Chart.ChartAreas("ChartArea1").AxisX.Minimum = cTempCLO.WorkTime(0)
        CLO_Chart.ChartAreas("ChartArea1").AxisX.Interval = 1

        CLO_Chart.Series("Series1").Points.Clear()

        CLO_Chart.Series("Series1").Points.AddXY(0, cTempCLO.CLOFactor(0))
        Dim i As Integer

        For i = 0 To 15
            If cTempCLO.CLOFactor(i) < 100 Then
                CLO_Chart.Series("Series1").Points.AddXY(cTempCLO.WorkTime(i), cTempCLO.CLOFactor(i))
            Else
                CLO_Chart.Series("Series1").Points.AddXY(cTempCLO.WorkTime(i), 100)
                Exit For
            End If
        Next i
        CLO_Chart.Series("Series1").Points.AddXY(800, 100)
    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged

        CheckBox6.Checked = CheckBox16.Checked
        cTempOverride.Enabled = CheckBox16.Checked

    End Sub

    Private Sub CheckBox18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged

        ' RowCount converts to True when it is non-zero, so nothing is changed before the grid has
        ' rows.
        If Me.DataGridView2.RowCount Then
            CheckBox7.Checked = CheckBox18.Checked

            cTempFadeTime.Enabled = CheckBox18.Checked

            ' TextBox7 holds the number of fade steps. Unchecking sets every step to 1, and
            ' checking sets steps 2 and up to 150.
            If Val(TextBox7.Text) > 0 Then
                If Not CheckBox18.Checked Then
                    Call SwitchFadeTime(False, 1)
                    DataGridView2.ClearSelection()
                Else
                    Call SwitchFadeTime(True, 150)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Row r maps to TrackBar(r+2): row 2 goes to TrackBar4. A typed value above the bar's Maximum
    ''' becomes the Maximum and is written back, and the repeated event then sees equal values and
    ''' stops.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged

        ' An interval typed into the grid goes to its row's bar, within the bar's range, and to
        ' cTempFadeTime. The first step stays 1, as SwitchFadeTime keeps it.
        If e.RowIndex >= 0 And e.ColumnIndex = 1 Then
            Dim bar As TrackBar = CType(GroupBox6.Controls("TrackBar" & (e.RowIndex + 2)), TrackBar)
            Dim interval As Integer = Val(DataGridView2.Rows(e.RowIndex).Cells(1).Value)
            bar.Value = IIf(e.RowIndex = 0, 1, IIf(interval > bar.Maximum, bar.Maximum, IIf(interval < bar.Minimum, bar.Minimum, interval)))
            cTempFadeTime.Interval(e.RowIndex) = bar.Value
            ' The cell is rewritten only when the bar changed the value, since Mono raises this
            ' event again for every write.
            If interval <> bar.Value Then
                DataGridView2.Rows(e.RowIndex).Cells(1).Value = bar.Value.ToString
            End If
        End If

    End Sub

    ''' <summary>
    ''' Substring(8) takes the digits after "TrackBar": "TrackBar5" gives 5, which is row 3.
    ''' cTempFadeTime is updated even when the grid has fewer rows than the bar's row.
    ''' </summary>
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll, TrackBar3.Scroll, TrackBar4.Scroll, TrackBar5.Scroll, TrackBar6.Scroll

        ' TrackBar2 to TrackBar6 belong to fade steps 1 to 5, the grid's rows 0 to 4.
        Dim bar As TrackBar = CType(sender, TrackBar)
        Dim row As Integer = Val(bar.Name.Substring(8)) - 2
        cTempFadeTime.Interval(row) = bar.Value
        If row < DataGridView2.RowCount Then
            DataGridView2.Rows(row).Cells(1).Value = bar.Value.ToString
        End If

    End Sub

    ''' <summary>
    ''' Step 1 is always set to 1, and steps 2 to 5 are set to value. The loop stops after the step
    ''' whose number equals Val(TextBox7), so only that many bars and rows are touched. The grid
    ''' needs a row for each step touched, and value must lie within each bar's range, or setting
    ''' Value throws.
    ''' </summary>
    Private Sub SwitchFadeTime(ByVal state As Boolean, ByVal value As Integer)

        DataGridView2.Enabled = state
        For i = 1 To 5
            If i = 1 Then
                TrackBar2.Value = 1
                ' Each cell write here also raises DataGridView2_CellValueChanged. The value
                ' already matches the bar, so that handler writes nothing back.
                DataGridView2.Rows(i - 1).Cells(1).Value = TrackBar2.Value
                TrackBar2.Enabled = state
                cTempFadeTime.Interval(i - 1) = TrackBar2.Value
            End If

            If i = 2 Then
                TrackBar3.Value = value
                DataGridView2.Rows(i - 1).Cells(1).Value = TrackBar3.Value
                TrackBar3.Enabled = state
                cTempFadeTime.Interval(i - 1) = TrackBar3.Value
            End If

            If i = 3 Then
                TrackBar4.Value = value
                DataGridView2.Rows(i - 1).Cells(1).Value = TrackBar4.Value
                TrackBar4.Enabled = state
                cTempFadeTime.Interval(i - 1) = TrackBar4.Value
            End If


            If i = 4 Then
                TrackBar5.Value = value
                DataGridView2.Rows(i - 1).Cells(1).Value = TrackBar5.Value
                TrackBar5.Enabled = state
                cTempFadeTime.Interval(i - 1) = TrackBar5.Value
            End If

            If i = 5 Then
                TrackBar6.Value = value
                DataGridView2.Rows(i - 1).Cells(1).Value = TrackBar6.Value
                TrackBar6.Enabled = state
                cTempFadeTime.Interval(i - 1) = TrackBar6.Value
            End If


            If i = Val(TextBox7.Text) Then
                Exit For
            End If

        Next i
    End Sub
End Class
