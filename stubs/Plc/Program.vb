' Stand-in PLC panels (not the real hardware): plays the panels of the given slave numbers on
' the far end of a serial line (a socat pty pair), answering the PC's frames from each panel's
' state (Panel.vb). Command line:  Plc <pty device> [slave ...] [<fifo path>]   (slaves default 1 2)
' Operator lines, on standard input or the FIFO (held open for writing too, so that it never ends
' between writers: a line written while the reader closed at its end was lost):
'   run <slave> <pulses per second>   start counting (out counter and both inputs)
'   stop <slave>                      stop counting (adds one to the panel's stoppage count)
'   count <slave> <n>                 add n pulses at once
'   product|category|shift|stoppage <slave> <pos>   turn a knob (shift also lights the shift LED)
'   shifts <slave> <hh:mm>[,<hh:mm>...]   the machine's shift start times (stubs/start sends them)
'   enter <slave>                     press Enter (with the shift LED lit it confirms the shift knob);
'   powerup <slave>                   power-up flag back on
'   off <slave> / on <slave>          switch the panel off (it answers nothing) and on again
'   fault <slave> <n>                 radio fault on poll replies: 0 none, 1 bad checksum, 2 another slave's number, 3 no reply,
'                                     4 late reply (0.3 s)
'   status <slave>                    print the panel state as one line;  row <slave> <n>  print LCD row n
'   quit
' Stdout logs each frame received and each reply.
Imports System.IO
Imports System.Threading

Module Program
    ReadOnly Panels As New List(Of Panel)

    Sub Main(args As String())
        Dim fifo As String = Nothing
        For Each a In args.Skip(1)
            If IsNumeric(a) Then Panels.Add(New Panel(CInt(a))) Else fifo = a
        Next
        If Panels.Count = 0 Then Panels.AddRange({New Panel(1), New Panel(2)})
        Say($"panels {String.Join(" ", Panels.Select(Function(p) p.Slave))} on {args(0)}")
        Start(Sub() ReadLines(Console.In))
        If fifo IsNot Nothing Then Start(Sub() ReadLines(New StreamReader(New FileStream(fifo, FileMode.Open, FileAccess.ReadWrite))))
        Dim tick As New Timer(Sub()
                                  SyncLock Panels
                                      For Each p In Panels
                                          p.Pending += p.Rate / 10
                                          p.Add(CLng(Math.Floor(p.Pending)))
                                          p.Pending -= Math.Floor(p.Pending)
                                      Next
                                  End SyncLock
                              End Sub, Nothing, 100, 100)
        Serve(args(0))
    End Sub

    Sub Start(work As ThreadStart)
        Dim t As New Thread(work) With {.IsBackground = True}
        t.Start()
    End Sub

    Sub Say(text As String)
        Console.WriteLine($"{Now:HH:mm:ss.fff} {text}")
    End Sub

    Sub ReadLines(r As TextReader)
        Dim line = r.ReadLine()
        Do While line IsNot Nothing
            Try
                Operate(line.Trim())
            Catch ex As Exception
                Say($"bad line '{line}': {ex.Message}")
            End Try
            line = r.ReadLine()
        Loop
    End Sub

    Sub Operate(line As String)
        Dim w = line.Split(" "c, StringSplitOptions.RemoveEmptyEntries)
        If w.Length = 0 Then Return
        If w(0) = "quit" Then Environment.Exit(0)
        SyncLock Panels
            Dim p = Panels.Find(Function(x) w.Length > 1 AndAlso x.Slave.ToString() = w(1))
            If p Is Nothing Then Say($"no panel for '{line}'") : Return
            Dim n = If(w.Length > 2 AndAlso w(0) <> "shifts", Double.Parse(w(2), Globalization.CultureInfo.InvariantCulture), 0)
            Select Case w(0)
                Case "run" : p.Rate = n
                Case "stop"
                    If p.Rate > 0 Then p.Stoppages += 1
                    p.Rate = 0
                Case "count" : p.Add(CLng(n))
                Case "product" : p.Pos(0) = CInt(n)
                Case "category" : p.Pos(1) = CInt(n)
                Case "shift" : p.Pos(2) = CInt(n) : p.ShiftLed = True
                Case "stoppage" : p.Pos(3) = CInt(n)
                Case "shifts" : p.ShiftStarts = w.Skip(2).SelectMany(Function(a) a.Split(","c)).Select(Function(t) TimeSpan.Parse(t)).ToList()
                Case "enter" : p.Enter = True : p.ShiftEnter = p.ShiftLed
                Case "powerup" : p.PowerUp = True
                Case "off" : p.Off = True
                Case "on" : p.Off = False
                Case "fault" : p.Fault = CInt(n)
                Case "status" : Console.WriteLine(p.Status())
                Case "row" : Console.WriteLine($"row slave={p.Slave} {n}: {Panel.Latin1.GetString(p.Row(CInt(n)))}")
                Case Else : Say($"unknown line '{line}'")
            End Select
        End SyncLock
    End Sub

    ' Reads the pty, cuts 26-byte frames starting "<^>" and answers the good ones. A partial frame
    ' older than 300 ms is dropped; the device is reopened if the line goes away.
    Sub Serve(dev As String)
        Dim buf As New List(Of Byte), chunk(255) As Byte, last = Date.Now
        Do
            Try
                Using s As New FileStream(dev, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                    Dim n = s.Read(chunk, 0, chunk.Length)
                    Do While n > 0
                        If (Date.Now - last).TotalMilliseconds > 300 Then buf.Clear()
                        last = Date.Now
                        buf.AddRange(chunk.Take(n))
                        Do
                            Do While buf.Count > 0 AndAlso Not (buf(0) = 60 AndAlso (buf.Count < 2 OrElse buf(1) = 94) AndAlso (buf.Count < 3 OrElse buf(2) = 62))
                                buf.RemoveAt(0)
                            Loop
                            If buf.Count < 26 Then Exit Do
                            Dim f = buf.GetRange(0, 26).ToArray(), reply = Handle(f)
                            buf.RemoveRange(0, If(f(23) = 40 AndAlso f(25) = 41, 26, 1))
                            If reply IsNot Nothing Then s.Write(reply) : s.Flush()
                        Loop
                        n = s.Read(chunk, 0, chunk.Length)
                    Loop
                End Using
            Catch ex As Exception
                Say($"line {dev}: {ex.Message}")
            End Try
            Thread.Sleep(1000)
        Loop
    End Sub

    Function Handle(f() As Byte) As Byte()
        Dim x As Byte = 0
        For Each b In f : x = x Xor b : Next
        Dim what = $"slave {f(3)} '{ChrW(f(24))}'"
        If f(23) <> 40 OrElse f(25) <> 41 Then Say($"ignored: no frame trailer") : Return Nothing
        If x <> &H30 Then Say($"ignored {what}: bad checksum") : Return Nothing
        SyncLock Panels
            Dim p = Panels.Find(Function(q) q.Slave = f(3))
            If p Is Nothing Then Say($"ignored {what}: no such slave") : Return Nothing
            Dim reply = p.Answer(f)
            If reply Is Nothing Then Say($"ignored {what}: {If(p.Off, "panel off", "unknown command")}") : Return Nothing
            If reply.Length = 33 AndAlso p.Fault = 3 Then Say($"{what}: no reply (fault)") : Return Nothing
            Say($"{what} -> {If(reply.Length = 33, $"poll reply out={p.Counters(0)} enter={reply(18)} powerup={reply(20)}", $"'{Panel.Latin1.GetString(reply)}'")}")
            If reply.Length = 33 AndAlso p.Fault = 4 Then Thread.Sleep(300)
            Return reply
        End SyncLock
    End Function
End Module
