' Stand-in for one PLC panel (not the real device): its state, and its answers to the frames the
' PC sends (the poll's layout is in the comment of src/frmScada.vb's WritePackage, the reply's in
' Machine.DoMachine). Every reply is built from this state.
Imports System.Text

Public Class Panel
    Public Slave As Integer
    Public Counters(2) As Long                       ' out, input 1, input 2
    Public CounterOn() As Boolean = {True, True, True} ' W frame: counters 0, 1, 3
    Public Pos(3) As Integer                         ' panel knobs: product, category, shift, stoppage
    Public ScadaPos(3) As Integer                    ' the SCADA values, same order
    Public Enter, EnterSent As Boolean
    Public ShiftEnter As Boolean                     ' Enter pressed with the shift LED lit: it confirms a shift
    Public PowerUp As Boolean = True
    Public ShiftLed As Boolean                       ' shift knob turned: lit until an E frame
    Public FrameLeds(1) As Boolean                   ' stoppage / shift-change LED as the last poll left it
    Public LedsOut(1) As Boolean                     ' those LEDs put out (E, "-") while the PC still asks for them
    Public ShiftStarts As New List(Of TimeSpan)      ' its machine's shift start times
    Public LastPoll As Date = Date.Now
    Public Stoppages As Integer
    Public Rate, Pending As Double                   ' pulses per second while running
    Public Fault As Integer                          ' poll replies: 1 bad checksum, 2 another slave's number, 3 none, 4 late
    Public Lcd(65551) As Byte                        ' text memory, 16 bytes per row
    Public Header(12) As Byte                        ' D frame: 6 addresses high/low, category count
    Public Categories(255) As Integer                ' Y frame: category IDs by entry number
    Public Factors() As Double = {1, 1, 1}           ' G frame: sensor factors 0, 1, 3
    Public Box(10) As Byte                           ' S frame bytes 6-16: debounce ms/5, display, siren, -, debounce ports
    Public Screen As Char = "H"c                     ' B frame: maintenance screen shown (H = normal)
    Public Display As Integer                        ' counter on the display (0, 1, 3); B "0" toggles it
    Public Off As Boolean                            ' switched off: answers nothing
    Public Shared ReadOnly Latin1 As Encoding = Encoding.Latin1

    Public Sub New(slave As Integer)
        Me.Slave = slave
        Array.Fill(Lcd, CByte(32))
    End Sub

    Public Sub Add(pulses As Long)
        For i = 0 To 2
            If CounterOn(i) Then Counters(i) = (Counters(i) + pulses) Mod (256L * 65535)
        Next
    End Sub

    ' Returns the reply to a checked frame addressed to this panel, or Nothing for none.
    Public Function Answer(f() As Byte) As Byte()
        Dim cmd = ChrW(f(24))
        If Off Then Return Nothing
        Select Case cmd
            Case "%"c, ":"c, "*"c, "+"c, "-"c, "#"c, "@"c
                Return Poll(f, cmd)
            Case "D"c : Array.Copy(f, 5, Header, 0, 13)
            Case "X"c : Array.Fill(Lcd, CByte(32)) : Array.Clear(Categories)
            Case "C"c : Array.Copy(f, 7, Lcd, (f(5) * 256 + f(6)) Mod 65536, 16)
            Case "Y"c
                For i = f(5) To Math.Min(CInt(f(6)), f(5) + 7)
                    Dim j = 7 + 2 * (i - f(5))
                    Categories(i) = f(j) * 256 + f(j + 1)
                Next
            Case "Z"c : Return Latin1.GetBytes("<^>" & ChrW(Slave) & "Z" & Latin1.GetString(Header, 0, 12))
            Case "A"c : Return Row(f(5) * 256 + f(6))
            Case "S"c : Slave = f(5) : Array.Copy(f, 6, Box, 0, 11) : Display = f(12)
            Case "W"c
                For i = 0 To 2 : CounterOn(i) = f(5 + i) <> 0 : Next
            Case "E"c : ShiftLed = False : LedsOut(0) = True : LedsOut(1) = True
            Case "H"c : PowerUp = False
            Case "G"c
                For i = 0 To 2 : Factors(i) = CInt(String.Concat(f.Skip(5 + 6 * i).Take(6))) / 1000 : Next
            Case "R"c : PowerUp = True : Screen = "H"c
            Case "B"c
                If f(5) = 48 Then Display = If(Display = 0, 1, If(Display = 1, 3, 0)) Else Screen = ChrW(f(5))
            Case Else : Return Nothing
        End Select
        ' The program checks X and Y replies for more than two characters starting "OK".
        Return Latin1.GetBytes("OK" & cmd)
    End Function

    Public Function Row(n As Integer) As Byte()
        Dim r(15) As Byte
        Array.Copy(Lcd, (n * 16) Mod 65536, r, 0, 16)
        Return r
    End Function

    Private Function Poll(f() As Byte, cmd As Char) As Byte()
        ' The commands the panel carries out are answered with byte 19 = 1; the PC then goes back to "*".
        Dim r(32) As Byte, taken = "#@+-".Contains(cmd)
        If cmd = "#"c OrElse cmd = "@"c Then
            For i = 0 To 2
                Counters(i) = If(cmd = "#"c, f(5 + 3 * i) * 65535L + f(6 + 3 * i) * 256 + f(7 + 3 * i), 0)
            Next
        End If
        ' An Enter the PC has seen is accepted by "*"/"+" (classified) or by the reset-Enter flag;
        ' the shift knob becomes the SCADA shift only if that Enter confirmed a shift.
        If EnterSent AndAlso (cmd = "*"c OrElse cmd = "+"c OrElse f(16) = 1) Then
            Enter = False
            If cmd = "*"c OrElse cmd = "+"c Then ScadaPos(1) = Pos(1) : ScadaPos(3) = Pos(3)
            If f(16) = 1 AndAlso ShiftEnter Then ScadaPos(2) = Pos(2)
        End If
        If f(22) = 1 Then ScadaPos(0) = f(20) : ScadaPos(2) = f(21)
        ' A changeover accepted by the PC ("@") makes the product, category and stoppage knobs the SCADA ones.
        If cmd = "@"c Then ScadaPos(0) = Pos(0) : ScadaPos(1) = Pos(1) : ScadaPos(3) = Pos(3)
        ' The PC's request (bytes 14/15) lights an LED until an E frame or, for the stoppage LED,
        ' "-" puts it out; once the PC has seen it out and drops the request, a new one lights it
        ' again. The demo bytes 17/18 light them while set.
        If cmd = "-"c Then LedsOut(0) = True
        For k = 0 To 1
            If f(14 + k) <> 1 Then LedsOut(k) = False
            FrameLeds(k) = (f(14 + k) = 1 AndAlso Not LedsOut(k)) OrElse f(17 + k) = 1
        Next
        Latin1.GetBytes("<^>", 0, 3, r, 0)
        r(3) = CByte(Slave)
        For i = 0 To 2
            Dim v = Counters(i), top = v \ 65535, rest = v - top * 65535, at = If(i = 2, 25, 4 + 3 * i)
            r(at) = CByte(rest Mod 256) : r(at + 1) = CByte(rest \ 256) : r(at + 2) = CByte(top)
        Next
        For k = 0 To 3
            r(10 + 2 * k) = CByte(Pos(k) And 255) : r(11 + 2 * k) = CByte(ScadaPos(k) And 255)
        Next
        r(18) = B(Enter) : r(19) = B(taken) : r(20) = B(PowerUp) : r(21) = CByte(Stoppages And 255)
        r(22) = B(FrameLeds(0)) : r(23) = B(ShiftLed OrElse FrameLeds(1)) : r(24) = f(19)
        r(28) = 48 : r(29) = B(PowerUp) : r(30) = 40 : r(31) = 48 : r(32) = 41
        EnterSent = Enter
        If Fault = 2 Then r(3) = CByte((Slave + 100) And 255)
        Dim x As Byte = 0
        For Each c In r : x = x Xor c : Next
        r(31) = If(Fault = 1, x Xor CByte(1), x)
        ' At a shift start the panel begins the new shift from zero, after answering the first poll
        ' from then on with the ended shift's counts, with which the PC closes that shift.
        Dim polled = Date.Now
        If ShiftStarts.Any(Function(t) {polled.Date.AddDays(-1) + t, polled.Date + t}.Any(Function(s) s > LastPoll AndAlso s <= polled)) Then Array.Clear(Counters)
        LastPoll = polled
        Return r
    End Function

    Private Shared Function B(v As Boolean) As Byte
        Return If(v, CByte(1), CByte(0))
    End Function

    Public Function Status() As String
        Return $"status slave={Slave} out={Counters(0)} in1={Counters(1)} in2={Counters(2)} product={Pos(0)}/{ScadaPos(0)} " &
            $"category={Pos(1)}/{ScadaPos(1)} shift={Pos(2)}/{ScadaPos(2)} stoppage={Pos(3)}/{ScadaPos(3)} enter={B(Enter)} " &
            $"powerup={B(PowerUp)} stopled={B(FrameLeds(0))} shiftled={B(ShiftLed OrElse FrameLeds(1))} rate={Rate} " &
            $"stoppages={Stoppages} on={B(CounterOn(0))},{B(CounterOn(1))},{B(CounterOn(2))} header={String.Join(",", Header)} " &
            $"shifts={String.Join(",", ShiftStarts)} screen={Screen} display={Display} factors={String.Join(",", Factors.Select(Function(v) v.ToString(Globalization.CultureInfo.InvariantCulture)))} box={String.Join(",", Box)} off={B(Off)} " &
            $"categories={String.Join(",", Categories.Skip(1).Take(Header(12)))}"
    End Function
End Class
