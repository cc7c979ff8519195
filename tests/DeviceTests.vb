Imports System.Diagnostics

''' <summary>
''' Jobs 15 to 18 against the device stand-in in stubs/Device, on a pseudo-terminal made by socat.
''' </summary>
Module DeviceTests
    ''' <summary>
    ''' The path socat links to the program's side of the pseudo-terminal pair; Connect selects this
    ''' name in the connection dialog, so the program opens it like any serial port.
    ''' </summary>
    Const Port As String = "/dev/ttyUSB7"
    ''' <summary>
    ''' The path of the other pseudo-terminal, passed to the device process as its first argument so
    ''' that the two ends talk through socat.
    ''' </summary>
    Const DeviceEnd As String = "/tmp/smart-timer-device"
    Private socat, device As Process
    ''' <summary>
    ''' Standard output lines of the device process, added on the thread that raises
    ''' OutputDataReceived and read by Said on the test thread, so both sides take its lock.
    ''' </summary>
    Private ReadOnly DeviceSaid As New List(Of String)

    Sub Register()
        Add("jobs 15-17: connect, download the tabs, change them, upload them back, disconnect", AddressOf DownloadAndUpload)
        Add("job 16: a readback that does not match ends in the download error after the retries", AddressOf ReadbackMismatch)
        Add("job 17: an upload with no answer ends in its error message", AddressOf UploadNoAnswer)
        Add("job 17: a reply with one wrong checksum byte is refused after the retries; the other groups still come", AddressOf UploadBadChecksum)
        Add("job 18: the demo sends the profile's levels in order", AddressOf Demo)
    End Sub

    ReadOnly Property Repo As String
        Get
            ' Four levels above the build output: from a base directory of tests/bin/Debug/net48/,
            ' for example, this gives the repository root that the device paths below start from.
            Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
        End Get
    End Property

    Sub StartDevice(Optional mode As String = "")
        ' raw and echo=0 on both ends pass bytes through unchanged and without echo, so each end
        ' reads only what the other wrote.
        socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & Port & ",raw,echo=0 PTY,link=" & DeviceEnd & ",raw,echo=0") With {.UseShellExecute = False})
        Dim until = DateTime.Now.AddSeconds(5)
        ' socat creates the links shortly after it starts, so this waits in 50 ms steps for both,
        ' for at most five seconds, with no error if they never appear.
        While Not (IO.File.Exists(Port) And IO.File.Exists(DeviceEnd)) And DateTime.Now < until
            Threading.Thread.Sleep(50)
        End While
        SyncLock DeviceSaid
            DeviceSaid.Clear()
        End SyncLock
        ' The mode is the third argument; tests pass "readonly", "badsum" or the default empty
        ' string.
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {IO.Path.Combine(Repo, "stubs/Device/bin/Debug/net48/DeviceStandIn.exe"), DeviceEnd, IO.Path.Combine(Repo, "stubs/Device/device-memory.txt"), mode})) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        device = Process.Start(info)
        AddHandler device.OutputDataReceived, Sub(s, e)
                                                  If e.Data IsNot Nothing Then SyncLock DeviceSaid : DeviceSaid.Add(e.Data) : End SyncLock
                                              End Sub
        device.BeginOutputReadLine()
        ' The device process counts as ready when it prints a line beginning "device ready"; after
        ' five seconds the wait ends without an error.
        PumpUntil(Function() Said("device ready").Count > 0, 5000)
    End Sub

    Sub StopDevice()
        ' The device process is killed before socat; a process that has already exited, as after
        ' UploadNoAnswer's kill, or was never started, is skipped.
        For Each p In {device, socat}
            If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
    End Sub

    Function Said(start As String) As List(Of String)
        SyncLock DeviceSaid
            ' Prefix match, so Said("set 01") finds every logged line starting with those
            ' characters; the list returned is a copy made under the lock.
            Return DeviceSaid.Where(Function(l) l.StartsWith(start)).ToList()
        End SyncLock
    End Function

    Sub PumpUntil(done As Func(Of Boolean), milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        ' done is tested before each Pump, so a condition that is already true returns at once; a
        ' timeout simply returns and leaves the caller to check.
        While Not done() And DateTime.Now < until
            Pump(50)
        End While
    End Sub

    ''' <summary>Connect as a user: the port list, then the connection dialog on the device's port.</summary>
    Sub Connect(f As MainForm)
        Answering(Sub() f.Connect_Button.PerformClick(),
                  Sub(d)
                      If TypeOf d Is Dialog1 Then CType(d, Dialog1).ComPortBox.SelectedItem = Port
                      Press(d, "Open", "OK")
                  End Sub)
        Check(f.SerialPort1.IsOpen, "port open")
        ' The transfer buttons become enabled some time after the port opens, so this waits up to
        ' two seconds before checking all three.
        PumpUntil(Function() f.WriteCommand.Enabled, 2000)
        Check(f.WriteCommand.Enabled And f.ReadCommand.Enabled And f.DisConnect_Button.Enabled, "Timer1 enables the transfers")
    End Sub

    ReadOnly Property Progress As COMProgressForm
        Get
            Return Global.SmartTimerDimmingProgram.My.MyProject.Forms.COMProgressForm
        End Get
    End Property

    ''' <summary>Runs a transfer to its end; returns the captions of the messages it showed.</summary>
    Function Transfer(button As ToolStripButton, timer As Timer) As String
        Return String.Join("|", Answering(Sub()
                                              button.PerformClick()
                                              ' The transfer counts as finished when its timer is
                                              ' disabled; the wait is capped at one minute.
                                              PumpUntil(Function() Not timer.Enabled, 60000)
                                          End Sub))
    End Function

    Sub DownloadAndUpload()
        StartDevice()
        Try
            Dim f = Fresh()
            Connect(f)
            ' AOC on at 60 percent, override on and level 2 at 40, so the download carries values
            ' the checks below can find in the device log and the upload can bring back.
            f.CheckBox5.Checked = True
            f.TextBox4.Text = "60"
            f.CheckBox16.Checked = True
            TypeAndLeave(f.Level2_TextBox, "40")
            Same("", Transfer(f.WriteCommand, f.WriteTimer), "download without errors")
            Same("Download Completed!", Progress.COMProgress_Label.Text, "download completed")
            Same(100, Progress.ProgressBar1.Value, "progress")
            ' Each expected line must have been logged exactly once, so a frame sent twice also
            ' fails.
            Check(Said("set 01 F0 3C").Count = 1 And Said("set 1C F0").Count = 1, "AOC and override frames: " & String.Join("; ", Said("set")))
            Check(Said("set 11 01 68 01 A4 02 94 02 94 64 28 32 46 46").Count = 1, "dimming times and levels sent")
            ' The form is moved away from what was sent, so the checks after the upload pass only
            ' if the device's values replace these.
            f.CheckBox5.Checked = False
            f.CheckBox16.Checked = False
            TypeAndLeave(f.Level2_TextBox, "90")
            Same("", Transfer(f.ReadCommand, f.ReadTimer), "upload without errors")
            Same("Update Completed!", Progress.COMProgress_Label.Text, "upload completed")
            Check(f.CheckBox5.Checked And f.TextBox4.Text = "60" And f.CheckBox16.Checked, "AOC and override back from the device")
            Same(40, f.Level2_Bar.Value, "level back from the device")
            Same("12", f.TextBox11.Text, "working time counter")
            Same("8", f.DayLog_TextBox8.Text, "day log counter")
            PumpUntil(Function() f.DisConnect_Button.Enabled, 1000)
            f.DisConnect_Button.PerformClick()
            Check(Not f.SerialPort1.IsOpen, "disconnected")
        Finally
            StopDevice()
        End Try
    End Sub

    Sub ReadbackMismatch()
        StartDevice("readonly")
        Try
            Dim f = Fresh()
            Connect(f)
            ' Every send box except Send_Checkbox1 and Send_Checkbox4 is cleared, and the checks
            ' below look only at the AOC and override frames.
            For Each box In {f.Send_Checkbox2, f.Send_Checkbox3, f.Send_Checkbox5, f.Send_Checkbox6, f.OperatingDownload_Checkbox}
                box.Checked = False
            Next
            Same("Download to Device Error", Transfer(f.WriteCommand, f.WriteTimer), "download error")
            Same(4, Said("set 01").Count, "the AOC frame sent once and retried three times")
            Check(Said("set 1C").Count > 0, "the override group still sent after the retries")
        Finally
            StopDevice()
        End Try
    End Sub

    Sub UploadNoAnswer()
        StartDevice()
        Try
            Dim f = Fresh()
            Connect(f)
            ' Killing only the device leaves socat and the open port in place, so the program's
            ' requests get no answer.
            device.Kill()
            Same("Upload from Device Error", Transfer(f.ReadCommand, f.ReadTimer), "upload error")
        Finally
            StopDevice()
        End Try
    End Sub

    Sub UploadBadChecksum()
        StartDevice("badsum")
        Try
            Dim f = Fresh()
            Connect(f)
            Same("Upload from Device Error", Transfer(f.ReadCommand, f.ReadTimer), "upload error")
            Same(4, Said("read 41").Count, "the AOC record asked once and retried three times")
            ' The refused AOC reply leaves CheckBox5 unchecked, while the override and the
            ' operating time record are still filled from the device.
            Check(Not f.CheckBox5.Checked, "AOC not taken from the bad reply")
            Check(f.CheckBox16.Checked, "override still read")
            Same("500", f.TextBox16.Text, "work duration of the operating time record")
        Finally
            StopDevice()
        End Try
    End Sub

    Sub Demo()
        StartDevice()
        Try
            Dim f = Fresh()
            Connect(f)
            Answering(Sub() f.Button1.PerformClick(),
                      Sub(d)
                          Dim demoForm = CType(d, DemoForm)
                          ' One minute of demo, played at twenty ticks a second.
                          demoForm.Timer1.Interval = 50
                          demoForm.ComboBox1.Text = "1"
                          demoForm.BT_PLAY_PAUSE.PerformClick()
                          Check(demoForm.BT_PLAY_PAUSE.ImageIndex = 1, "playing")
                          ' Polls every 100 ms and closes the demo once the play button shows
                          ' image 0 again and WriteTimer has stopped, so every level is logged
                          ' before the check below.
                          Dim watch As New Timer With {.Interval = 100}
                          AddHandler watch.Tick, Sub()
                                                     If demoForm.BT_PLAY_PAUSE.ImageIndex = 0 And Not f.WriteTimer.Enabled Then
                                                         watch.Stop()
                                                         demoForm.Close()
                                                     End If
                                                 End Sub
                          watch.Start()
                      End Sub)
            Same("level 100|level 70|level 50|level 70", String.Join("|", Said("level")), "levels played")
        Finally
            StopDevice()
        End Try
    End Sub
End Module
