' Stand-in for the LED driver, which this machine lacks. It speaks the program's serial protocol on
' the far end of a pseudo-terminal made by socat: it echoes every byte, keeps each 19-byte setting
' frame as the 16-byte record of the read code that checks it, answers 3-byte read requests with
' that record, and plays the demo levels of 0x3F frames. It starts from a device memory file and
' prints every frame it handles and every level it is set to.
' Use: DeviceStandIn <pty> <device memory file> [readonly|badsum]   (readonly: setting frames are
' not kept; badsum: the AOC record goes out with a wrong low checksum byte, as on a noisy line)
Module DeviceStandIn

    ''' <summary>Setting frame code to the read code of its record.</summary>
    ReadOnly ReadCodeOf As New Dictionary(Of Byte, Byte) From {
        {&H1, &H41}, {&H2, &H42}, {&H3, &H43}, {&H4, &H44}, {&H5, &H45}, {&H10, &H50}, {&H11, &H51},
        {&H16, &H56}, {&H19, &H59}, {&H1A, &H5A}, {&H1B, &H5C}, {&H1C, &H5D}}

    ReadOnly Memory As New Dictionary(Of Byte, Byte())
    Private BadSum As Boolean

    Function Main(args As String()) As Integer
        For Each line In File.ReadAllLines(args(1))
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim parts = line.Split(":"c)
            Memory(Convert.ToByte(parts(0).Trim(), 16)) = parts(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
        Next
        Dim keepWrites As Boolean = Not args.Contains("readonly")
        BadSum = args.Contains("badsum")
        ' Reading and writing go through streams of their own, since one stream's buffer would
        ' serve the bytes it wrote as bytes read.
        Using line As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1),
              port As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Console.WriteLine("device ready on " & args(0))
            Dim frame As New List(Of Byte)
            Do
                Dim b As Integer = line.ReadByte()
                If b < 0 Then Return 0
                port.WriteByte(CByte(b))
                port.Flush()
                frame.Add(CByte(b))
                Dim code As Byte = frame(0)
                If code < &H40 Then
                    If frame.Count = 19 Then
                        Setting(frame.ToArray(), keepWrites)
                        frame.Clear()
                    End If
                ElseIf Memory.ContainsKey(code) Then
                    If frame.Count = 3 Then
                        Answer(port, frame.ToArray())
                        frame.Clear()
                    End If
                Else
                    Console.WriteLine("skipped byte " & Hex(code))
                    frame.Clear()
                End If
            Loop
        End Using
    End Function

    Function Sum(bytes As IEnumerable(Of Byte)) As Integer
        Return bytes.Sum(Function(x) CInt(x))
    End Function

    Sub Setting(frame As Byte(), keep As Boolean)
        Dim check As Integer = Sum(frame.Take(17))
        Dim text = String.Join(" ", frame.Select(Function(x) x.ToString("X2")))
        If frame(17) <> (check >> 8) Or frame(18) <> (check And &HFF) Then
            Console.WriteLine("bad checksum " & text)
        ElseIf frame(0) = &H3F Then
            Console.WriteLine("level " & frame(3))
        ElseIf ReadCodeOf.ContainsKey(frame(0)) Then
            If keep Then Memory(ReadCodeOf(frame(0))) = frame.Skip(1).Take(16).ToArray()
            Console.WriteLine("set " & text)
        Else
            Console.WriteLine("unknown " & text)
        End If
    End Sub

    Sub Answer(port As Stream, request As Byte())
        Dim code As Byte = request(0)
        If request(1) <> 0 Or request(2) <> code Then
            Console.WriteLine("bad request " & String.Join(" ", request.Select(Function(x) x.ToString("X2"))))
            Return
        End If
        Dim reply As New List(Of Byte) From {CByte(code + &H80)}
        reply.AddRange(Memory(code))
        Dim check As Integer = Sum(reply)
        reply.Add(CByte(check >> 8))
        reply.Add(CByte(check And &HFF))
        If BadSum And code = &H41 Then reply(18) = reply(18) Xor CByte(1)
        port.Write(reply.ToArray(), 0, reply.Count)
        port.Flush()
        Console.WriteLine("read " & Hex(code))
    End Sub

End Module
