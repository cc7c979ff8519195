''' <summary>
''' Lets the user type a COM port name and, on OK, opens the main form's serial port with it if that
''' port is not already open. Cancel closes without touching the port.
''' </summary>
Public Class Dialog1
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If MainForm.SerialPort1.IsOpen = False Then
            Try
                MainForm.SerialPort1.PortName = ComPortBox.Text
                MainForm.SerialPort1.Open()
            Catch
                MsgBox("Open " & ComPortBox.Text & " Failed! Please recheck the connection!", MsgBoxStyle.Critical, "Open COM Port Error")
            End Try
        End If
        ' This runs even when the open failed or the port was already open, so an OK result does
        ' not mean the port is open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
