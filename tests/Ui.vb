Imports System.Reflection

''' <summary>
''' Drives the program as a user would: a fresh main window, events raised as the controls raise
''' them, and modal windows answered from a timer while the action that opens them runs.
''' </summary>
Module Ui
    ''' <summary>Closes the running main window unasked and starts the program's own again.</summary>
    Function Fresh() As MainForm
        Dim forms = Global.SmartTimerDimmingProgram.My.MyProject.Forms
        forms.MainForm = Nothing
        forms.MidpointShiftDialog = Nothing
        Return StartTests.StartedMainForm()
    End Function

    ''' <summary>Raises a protected On... event method, as the control does on user input.</summary>
    Sub Raise(control As Object, method As String, Optional args As EventArgs = Nothing)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {If(args Is Nothing, GetType(EventArgs), args.GetType())}, Nothing) _
            .Invoke(control, {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Moves a bar as a drag does: the value, then Scroll.</summary>
    Sub Drag(bar As TrackBar, value As Integer)
        bar.Value = value
        Raise(bar, "OnScroll")
    End Sub

    ''' <summary>Types into a box and leaves it.</summary>
    Sub TypeAndLeave(box As Control, text As String)
        box.Text = text
        Raise(box, "OnLeave")
    End Sub

    Function Buttons(parent As Control) As IEnumerable(Of Button)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is Button, {CType(c, Button)}, Buttons(c)))
    End Function

    ''' <summary>Clicks the button of a modal window whose text is one of the given.</summary>
    Sub Press(dialog As Form, ParamArray texts As String())
        Buttons(dialog).First(Function(b) texts.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the action while a timer answers each modal window it opens; returns their captions.
    ''' The default answer is OK.
    ''' </summary>
    Function Answering(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f.Text & "#" & f.GetHashCode()) Then
                                       seen.Add(f.Text & "#" & f.GetHashCode())
                                       If answer Is Nothing Then Press(f, "OK") Else answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen.Select(Function(s) s.Substring(0, s.LastIndexOf("#"))).ToList()
    End Function

    ''' <summary>Pumps messages for a while, as the running program does between events.</summary>
    Sub Pump(milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub
End Module
