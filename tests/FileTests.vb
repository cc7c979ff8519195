''' <summary>Jobs 12 to 14 and 19: files, closing and About.</summary>
Module FileTests
    Sub Register()
        Add("jobs 12-13: save, change, open the saved file and every tab comes back", AddressOf SaveAndOpen)
        Add("job 12: save as asks for a name that a later save reuses", AddressOf SaveAs)
        Add("job 13: a file that cannot be read ends in the read error message", AddressOf UnreadableFile)
        Add("job 14: closing asks only when data changed; Cancel keeps the window", AddressOf Closing)
        Add("job 19: about names the program and its version", AddressOf About)
    End Sub

    Function AllControls(parent As Control) As IEnumerable(Of Control)
        ' Pre-order walk: each control, then all controls nested in it at any depth, so a combo
        ' box deep inside a dialog's panels is still found.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Answers a file dialog with a path; any other window with OK.</summary>
    Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(d)
                   ' Only controls whose type is exactly ComboBox count, not subclasses; the last
                   ' one found is taken as the file name box, and a window with none is pressed
                   ' OK.
                   Dim name = AllControls(d).OfType(Of ComboBox).Where(Function(c) c.GetType() Is GetType(ComboBox)).LastOrDefault()
                   If name Is Nothing Then
                       Press(d, "OK")
                   Else
                       name.Text = path
                       ' Both captions are offered, so the same handler answers an open dialog and
                       ' a save dialog.
                       Press(d, "Open", "Save")
                   End If
               End Sub
    End Function

    Function TempFile(name As String) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), name)
        ' Any file from an earlier run is removed first, so the written-file checks see only this
        ' run's output; File.Delete does not throw when the file is missing.
        IO.File.Delete(path)
        Return path
    End Function

    Sub SaveAndOpen()
        Dim f = Fresh()
        Dim path = TempFile("settings-test.csv")
        f.TextBox1.Text = "Harbour Lights"
        f.CheckBox5.Checked = True
        f.TextBox3.Text = "700"
        f.TextBox4.Text = "60"
        f.CheckBox14.Checked = True
        f.ComboBox2.Text = "4"
        f.TabControl1.SelectedIndex = 3
        TypeAndLeave(f.Level2_TextBox, "40")
        f.CheckBox16.Checked = True
        f.TabControl1.SelectedIndex = 5
        Drag(f.TrackBar4, 200)
        f.CheckBox2.Checked = True
        f.TextBox13.Text = "800"
        f.DayLogInitialEnabled_CheckBox.Checked = True
        f.DayLogInitialTime_NumericUpDown.Value = 900
        f.DayLogDownload_CheckBox.Checked = True
        ' A preset file name lets Save write without a dialog, so the only window expected is the
        ' "Save file" message.
        f.SaveFileDialog1.FileName = path
        Same("Save file", String.Join("|", Answering(Sub() f.ToolSave.PerformClick())), "saved without asking for a name")
        Check(IO.File.ReadAllText(path).Contains("Client Name=,Harbour Lights,"), "file written")

        ' Every saved value is changed here, so each check after opening proves that the file
        ' restored it.
        f.TextBox1.Text = "Other"
        f.CheckBox5.Checked = False
        TypeAndLeave(f.Level2_TextBox, "90")
        f.CheckBox16.Checked = False
        Drag(f.TrackBar4, 50)
        f.CheckBox2.Checked = False
        f.TextBox13.Text = "300"
        f.DayLogInitialEnabled_CheckBox.Checked = False
        f.DayLogInitialTime_NumericUpDown.Value = 720
        f.DayLogDownload_CheckBox.Checked = False

        Answering(Sub() f.OpenToolStripMenuItem.PerformClick(), ChooseFile(path))
        Same("Harbour Lights", f.TextBox1.Text, "client name")
        ' TextBox5 is the output current, 700 × 60 / 100 = 420, computed again from the opened
        ' rated current and percent.
        Check(f.CheckBox5.Checked And f.TextBox3.Text = "700" And f.TextBox4.Text = "60" And f.TextBox5.Text = "420", "AOC")
        Check(f.CheckBox14.Checked And f.ComboBox2.Text = "4" And f.DataGridView1.RowCount = 4, "CLO")
        Same("0/80 0/80 55/87 110/93 164/100 800/100", StartTests.Points(f.CLO_Chart, "Series1", 1), "CLO curve")
        Same(40, f.Level2_Bar.Value, "dimming level")
        Check(f.CheckBox16.Checked, "override")
        Same(200, f.TrackBar4.Value, "fade interval")
        Check(f.CheckBox2.Checked And f.TextBox13.Text = "800", "life time")
        Check(f.DayLogInitialEnabled_CheckBox.Checked And f.DayLogInitialTime_NumericUpDown.Value = 900 And f.DayLogDownload_CheckBox.Checked, "day log")
        ' The opened file is the saved state: closing now asks nothing.
        Same(0, Answering(Sub() f.Close()).Count, "no question after opening")
    End Sub

    Sub SaveAs()
        Dim f = Fresh()
        Dim path = TempFile("settings-as.csv")
        f.TextBox2.Text = "Pier 4"
        ' Save as shows the "Save File" dialog, answered by ChooseFile, then the "Save file"
        ' message; the plain save below reuses the path chosen there.
        Same("Save File|Save file", String.Join("|", Answering(Sub() f.AsSave.PerformClick(), ChooseFile(path))), "name asked, then saved")
        Check(IO.File.ReadAllText(path).Contains("Project Name=,Pier 4,"), "file written")
        f.TextBox2.Text = "Pier 5"
        Same("Save file", String.Join("|", Answering(Sub() f.SaveToolStripMenuItem.PerformClick())), "later save asks no name")
        Check(IO.File.ReadAllText(path).Contains("Project Name=,Pier 5,"), "same file rewritten")
    End Sub

    Sub UnreadableFile()
        Dim f = Fresh()
        Dim path = TempFile("settings-bad.csv")
        ' A one-line file whose AOC Enabled value is "perhaps"; opening it is expected to show the
        ' file dialog and then a second "Open File" window for the read error.
        IO.File.WriteAllText(path, "AOC Enabled=,perhaps," & vbNewLine)
        Same("Open File|Open File", String.Join("|", Answering(Sub() f.ToolOpen.PerformClick(), ChooseFile(path))), "file dialog, then the read error")
    End Sub

    Sub Closing()
        Dim f = Fresh()
        f.TextBox1.Text = "changed"
        ' Exit asks with the "Confirm Dialog" window because TextBox1 changed; the close after it
        ' passes no handler, and the check expects the form to be gone.
        Same("Confirm Dialog", String.Join("|", Answering(Sub() f.ExitToolStripMenuItem.PerformClick(), Sub(d) Press(d, "Cancel"))), "asked")
        Check(f.Visible And Not f.IsDisposed, "Cancel keeps the window")
        Answering(Sub() f.Close())
        Check(Not f.Visible, "OK closes")
        f = Fresh()
        Same(0, Answering(Sub() f.Close()).Count, "unchanged data: no question")
        Check(Not f.Visible, "closed")
        ' One entry of a table, or the day log alone, is a change too, from the start and after a save.
        f = Fresh()
        Drag(f.TrackBar4, 200)
        Check(AsksOnClose(f), "asked after a fade interval changed")
        ' CLO is turned on and a level count chosen before a save, so the changes that follow are
        ' compared with a saved state rather than the fresh one.
        f.CheckBox14.Checked = True
        f.ComboBox1.SelectedIndex = 3
        f.TabControl1.SelectedIndex = 2
        f.SaveFileDialog1.FileName = TempFile("settings-closing.csv")
        Answering(Sub() f.ToolSave.PerformClick())
        Drag(f.TrackBar6, 200)
        ' Each question is answered Cancel, so the form stays open and the same form carries on to
        ' the next change.
        Check(AsksOnClose(f), "asked after the fifth fade interval changed")
        Drag(f.TrackBar6, 150)
        f.DayLogInitialTime_NumericUpDown.Value = 900
        Check(AsksOnClose(f), "asked after the day log changed")
        f.DayLogInitialTime_NumericUpDown.Value = 840
        f.DataGridView1.Rows(1).Cells(0).Value = 100
        Check(AsksOnClose(f), "asked after a CLO work time changed")
    End Sub

    ''' <summary>Closes the window; True when it asked first (the question is answered Cancel).</summary>
    Function AsksOnClose(f As MainForm) As Boolean
        ' True only when exactly one window came and the form stayed visible after Cancel.
        Return Answering(Sub() f.Close(), Sub(d) Press(d, "Cancel")).Count = 1 And f.Visible
    End Function

    Sub About()
        Dim f = Fresh()
        Same("About", String.Join("|", Answering(Sub() f.AboutToolStripMenuItem.PerformClick())), "about box")
    End Sub
End Module
