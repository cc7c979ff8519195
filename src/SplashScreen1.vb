''' <summary>
''' Borderless, centred splash with the program's title and version; MainForm.ShowSplashScreen
''' shows it, fades it and closes it.
''' </summary>
Public NotInheritable Class SplashScreen1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(420, 160)
        Dim title As New Label
        title.Dock = DockStyle.Fill
        title.TextAlign = ContentAlignment.MiddleCenter
        title.Font = New Font("Calibri", 16.0!, FontStyle.Bold)
        title.Text = My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString
        Me.Controls.Add(title)
    End Sub

End Class
