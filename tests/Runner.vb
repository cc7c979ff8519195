''' <summary>
''' A plain console runner: each test runs on this (UI) thread against the program's own default
''' instances, and the run ends with the line "N passed, N failed".
''' </summary>
Module Runner
    Private ReadOnly Tests As New List(Of KeyValuePair(Of String, Action))

    Sub Add(name As String, test As Action)
        Tests.Add(New KeyValuePair(Of String, Action)(name, test))
    End Sub

    <STAThread>
    Function Main(args As String()) As Integer
        StartTests.Register()
        SettingsTests.Register()
        FileTests.Register()
        DeviceTests.Register()
        Dim passed As Integer = 0, failed As Integer = 0
        For Each t In Tests
            If args.Length > 0 AndAlso Not t.Key.Contains(args(0)) Then Continue For
            Try
                t.Value.Invoke()
                passed += 1
                Console.WriteLine("PASS " & t.Key)
            Catch ex As Exception
                failed += 1
                Console.WriteLine("FAIL " & t.Key & ": " & ex.ToString())
            End Try
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    Sub Check(condition As Boolean, what As String)
        If Not condition Then Throw New Exception(what)
    End Sub

    Sub Same(expected As Object, actual As Object, what As String)
        If Not Object.Equals(expected, actual) AndAlso CStr(expected) <> CStr(actual) Then
            Throw New Exception(what & ": expected " & CStr(expected) & ", got " & CStr(actual))
        End If
    End Sub
End Module
