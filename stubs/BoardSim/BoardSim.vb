' Stand-in for the chain of up to 16 battery-monitor boards on the program's serial line, as
' shared/board-protocol.md (derived from src/) describes them. It opens a pseudo-terminal,
' registers the slave under HKLM\HARDWARE\DEVICEMAP\SERIALCOMM, prints the slave path on the
' first line and answers the program's frames until killed.
' Usage: BoardSim.exe [--boards N] [--rev R] [--cells B=v1,v2,...] [--aux B=v0,...] [--fault B=REG:HEX] [--no-drift] [--log] [--parent PID]
Imports System.Runtime.InteropServices

''' <summary>
''' Builds the requested number of boards with default register contents and voltages, applies the
''' --cells, --aux and --fault options, opens a pseudo-terminal in raw mode and then polls its
''' master side. Incoming bytes collect in one buffer; a 50 ms gap with no input discards any
''' partial frame and, with --parent, ends the run once that process is gone. Parse cuts frames off
''' the buffer by the length their header implies and a reflected CRC-16 check (polynomial A001).
''' Handle then routes each frame to register writes, sampling, auto-addressing or reads. Reads are
''' answered through Reply as length-prefixed packets ending in that CRC, written back to the
''' master, with boards answering in descending address order. All methods share the board array,
''' the master descriptor and the auto-addressing state.
''' </summary>
Module BoardSim
    <DllImport("libc")> Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="open")> Function c_open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="read")> Function c_read(fd As Integer, <Out> buf As Byte(), n As IntPtr) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="write")> Function c_write(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Function poll(ByRef pfd As Long, n As Integer, timeoutMs As Integer) As Integer
    End Function
    <DllImport("libc")> Function tcgetattr(fd As Integer, <Out> t As Byte()) As Integer
    End Function
    <DllImport("libc")> Function tcsetattr(fd As Integer, act As Integer, t As Byte()) As Integer
    End Function
    <DllImport("libc")> Sub cfmakeraw(<[In], Out> t As Byte())
    End Sub

    Class Board
        Public R(65535) As Byte           ' byte-addressed register space, big-endian values
        Public Addressed As Boolean = True
        Public Cells(15) As Double, Aux(7) As Double
        Public Counts(31) As Integer      ' last sampled value per channel bit of register 3
        Public Stuck As New Dictionary(Of Integer, Byte) ' --fault bits, raised again at each sample
    End Class

    Dim B() As Board, Drift As Boolean = True, Log As Boolean
    Dim AutoMode As Boolean, AutoPtr As Integer, Master As Integer
    ReadOnly Clock As Stopwatch = Stopwatch.StartNew()

    Sub Main(args() As String)
        Dim n = 3, rev = 6, i = 0, parent = 0
        Dim cellArgs As New List(Of String), auxArgs As New List(Of String), faultArgs As New List(Of String)
        While i < args.Length
            Select Case args(i)
                Case "--boards" : i += 1 : n = Math.Max(1, Math.Min(16, CInt(args(i))))
                Case "--rev" : i += 1 : rev = CInt(args(i))
                Case "--cells" : i += 1 : cellArgs.Add(args(i))
                Case "--aux" : i += 1 : auxArgs.Add(args(i))
                Case "--fault" : i += 1 : faultArgs.Add(args(i))
                Case "--no-drift" : Drift = False
                Case "--log" : Log = True
                Case "--parent" : i += 1 : parent = CInt(args(i)) ' ends with that process (a test run)
                Case Else : Console.Error.WriteLine("unknown option " & args(i)) : Environment.Exit(2)
            End Select
            i += 1
        End While
        ReDim B(n - 1)
        For p = 0 To n - 1
            B(p) = New Board()
            With B(p)
                .R(0) = rev : .R(10) = p
                For Each kv In "3=FFFF0000 13=10 14=10 16=1080 60=03 62=CC 63=CCCCCCCC 106=16 110=FF80 141=E0 142=2E14 144=EB84".Split(" "c)
                    Dim k = kv.Split("="c), a = CInt(k(0))
                    For j = 0 To k(1).Length \ 2 - 1
                        .R(a + j) = Convert.ToByte(k(1).Substring(2 * j, 2), 16)
                    Next
                Next
                For j = 0 To 7
                    .R(&H94 + 4 * j) = &HFF : .R(&H95 + 4 * j) = &HFF ' AUX OV thresholds FFFF
                    .Aux(j) = 2.5
                Next
                For j = 0 To 15 : .Cells(j) = 3.5 + 0.0125 * j + 0.002 * p : Next
            End With
        Next
        SetVolts(cellArgs, True) : SetVolts(auxArgs, False)
        For Each f In faultArgs ' "B=REG:HEX", e.g. 0=61:2000: a fault whose cause stays (hex register, big-endian value)
            Dim k = f.Split("="c, ":"c), a = Convert.ToInt32(k(1), 16)
            For j = 0 To k(2).Length \ 2 - 1 : B(CInt(k(0))).Stuck(a + j) = Convert.ToByte(k(2).Substring(2 * j, 2), 16) : Next
        Next

        Master = posix_openpt(&H102) ' O_RDWR | O_NOCTTY
        If Master < 0 OrElse grantpt(Master) <> 0 OrElse unlockpt(Master) <> 0 Then Throw New Exception("no pseudo-terminal")
        Dim slavePath = Marshal.PtrToStringAnsi(ptsname(Master))
        Dim slave = c_open(slavePath, &H102) ' kept open: the master never sees a hang-up on port close
        Dim tio(255) As Byte
        tcgetattr(slave, tio) : cfmakeraw(tio) : tcsetattr(slave, 0, tio)
        Dim key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("HARDWARE\DEVICEMAP\SERIALCOMM")
        key.SetValue("BoardSim", slavePath) : key.Close()
        Console.WriteLine(slavePath) : Console.Out.Flush()

        Dim buf As New List(Of Byte), chunk(4095) As Byte
        Do
            Dim pfd As Long = Master Or (1L << 32) ' struct pollfd {fd, events = POLLIN, revents}
            If poll(pfd, 1, 50) = 0 Then ' idle gap: drop a partial frame
                buf.Clear()
                If parent > 0 AndAlso Not IO.Directory.Exists("/proc/" & parent) Then Return
                Continue Do
            End If
            Dim got = c_read(Master, chunk, New IntPtr(chunk.Length)).ToInt32()
            If got <= 0 Then Threading.Thread.Sleep(5) : Continue Do
            buf.AddRange(chunk.Take(got))
            Parse(buf)
        Loop
    End Sub

    ' --cells / --aux values: "B=v1,v2,..." with B the chain position.
    Sub SetVolts(specs As List(Of String), cells As Boolean)
        For Each s In specs
            Dim k = s.Split("="c), v = k(1).Split(","c)
            Dim target = If(cells, B(CInt(k(0))).Cells, B(CInt(k(0))).Aux)
            For j = 0 To Math.Min(v.Length, target.Length) - 1
                If v(j) <> "" Then target(j) = Double.Parse(v(j), Globalization.CultureInfo.InvariantCulture)
            Next
        Next
    End Sub

    Function CRC16(d As IList(Of Byte), n As Integer) As Integer
        Dim crc = 0
        For i = 0 To n - 1
            crc = crc Xor d(i)
            For k = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

    ' Takes every complete frame off the front of buf: header, implied length, CRC; resync by one byte.
    Sub Parse(buf As List(Of Byte))
        While buf.Count > 0
            Dim h = buf(0), typ = (h >> 4) And 7
            If (h And &H80) = 0 OrElse typ = 4 OrElse typ = 5 Then buf.RemoveAt(0) : Continue While
            Dim fixedLen = If(typ <= 3, 2, 1) + If((h And 8) <> 0, 2, 1) + 2
            Dim lens = If((h And 7) = 7, {fixedLen + 8, fixedLen + 7}, {fixedLen + (h And 7)})
            Dim frameLen = 0, waitMore = False
            For Each l In lens
                If buf.Count < l Then
                    waitMore = True
                ElseIf CRC16(buf, l - 2) = (buf(l - 2) Or (CInt(buf(l - 1)) << 8)) Then
                    frameLen = l : Exit For
                End If
            Next
            If frameLen = 0 Then
                If waitMore Then Return
                buf.RemoveAt(0) : Continue While
            End If
            Dim f = buf.GetRange(0, frameLen).ToArray()
            buf.RemoveRange(0, frameLen)
            Handle(f)
        End While
    End Sub

    Sub Handle(f() As Byte)
        Dim typ = (f(0) >> 4) And 7, p = 1, sel = -1
        If typ <= 3 Then sel = f(1) : p = 2
        Dim reg As Integer = f(p)
        If (f(0) And 8) <> 0 Then reg = reg * 256 + f(p + 1) : p += 1
        Dim data = f.Skip(p + 1).Take(f.Length - p - 3).ToArray()
        ' Boards the frame is for: address (0/1), group (2/3) or all (6/7); unaddressed boards only hear broadcasts.
        Dim targets = B.Where(Function(x) If(typ >= 6, True, x.Addressed AndAlso x.R(If(typ <= 1, 10, 11)) = sel)).ToList()
        If typ = 1 OrElse typ = 3 OrElse typ = 7 Then
            If reg = 2 Then
                targets.ForEach(AddressOf Sample)
            ElseIf typ = 7 AndAlso reg = &HA AndAlso AutoMode AndAlso data.Length > 0 Then
                If AutoPtr < B.Length Then B(AutoPtr).R(10) = data(0) : B(AutoPtr).Addressed = True : AutoPtr += 1
            Else
                For Each x In targets : WriteRegs(x, reg, data) : Next
            End If
            Return
        End If
        Dim highest = 31, count = If(data.Length > 0, data(data.Length - 1) + 1, 1)
        If typ <> 0 Then
            If data.Length = 0 Then Return
            If reg = 2 OrElse data.Length = 1 Then
                highest = data(0) And &H1F : count = (data(0) >> 5) + 1
            Else
                highest = data(0) : count = data(1) + 1
            End If
        End If
        For Each x In targets.Where(Function(t) t.Addressed AndAlso t.R(10) <= highest).OrderByDescending(Function(t) t.R(10))
            If reg = 2 Then
                Sample(x)
                Dim bits = x.R(3) * &H1000000L + x.R(4) * &H10000L + x.R(5) * &H100L + x.R(6)
                Dim vals As New List(Of Byte)
                For bit = 31 To 0 Step -1
                    If (bits >> bit And 1) <> 0 Then vals.Add(CByte(x.Counts(bit) >> 8)) : vals.Add(CByte(x.Counts(bit) And &HFF))
                Next
                If vals.Count > 0 Then Reply(vals.ToArray())
            Else
                Checksum(x)
                Dim vals(count - 1) As Byte
                For j = 0 To count - 1 : vals(j) = x.R((reg + j) And &HFFFF) : Next
                Reply(vals)
            End If
        Next
    End Sub

    ' One reply packet [N-1][data][crcLo][crcHi] in one write.
    Sub Reply(d() As Byte)
        Dim pkt(d.Length + 2) As Byte
        pkt(0) = CByte(d.Length - 1)
        d.CopyTo(pkt, 1)
        Dim crc = CRC16(pkt, d.Length + 1)
        pkt(d.Length + 1) = CByte(crc And &HFF) : pkt(d.Length + 2) = CByte(crc >> 8)
        c_write(Master, pkt, New IntPtr(pkt.Length))
    End Sub

    Sub WriteRegs(x As Board, reg As Integer, data() As Byte)
        For j = 0 To data.Length - 1
            Dim a = (reg + j) And &HFFFF, v = data(j)
            Select Case a
                Case 0, 1 ' die revisions: read-only
                Case &HC ' command bits, self-clearing: reads 00
                    If (v And 8) <> 0 Then
                        AutoMode = True : AutoPtr = 0
                        For Each y In B : y.Addressed = False : Next
                    Else
                        AutoMode = False
                    End If
                    If (v And &H10) <> 0 AndAlso Word(x, &H82, 4) = &H8C2DB194L AndAlso Word(x, &HFC, 4) = &HA375E60FL Then
                        x.R(&HFA) = CByte(Math.Min(255, x.R(&HFA) + 1)) ' EEPROM burn count; keys are used up
                        Array.Clear(x.R, &H82, 4) : Array.Clear(x.R, &HFC, 4)
                    End If
                Case &H51 To &H63 : x.R(a) = x.R(a) And Not v ' status / fault registers: write 1 to clear
                Case Else : x.R(a) = v
            End Select
        Next
        If Log Then Console.WriteLine("board {0} reg {1:X4} <- {2}", Array.IndexOf(B, x), reg, BitConverter.ToString(data).Replace("-", " "))
    End Sub

    Function Word(x As Board, a As Integer, n As Integer) As Long
        Dim v = 0L
        For j = 0 To n - 1 : v = v * 256 + x.R(a + j) : Next
        Return v
    End Function

    Function ToCounts(v As Double) As Integer
        Return CInt(Math.Max(0, Math.Min(65535, Math.Round(v * 65536 / 5))))
    End Function

    ' Takes a sample of every channel; raises cell OV/UV faults against the thresholds (counts).
    Sub Sample(x As Board)
        Dim p = Array.IndexOf(B, x), t = Clock.Elapsed.TotalSeconds
        For j = 0 To 15
            x.Counts(16 + j) = ToCounts(x.Cells(j) + If(Drift, 0.002 * Math.Sin(t * 0.6 + j + p), 0))
        Next
        For j = 0 To 7 : x.Counts(8 + j) = ToCounts(x.Aux(j)) : Next
        x.Counts(7) = ToCounts(25 / 131.9435 + 2.287)       ' internal temperature, 25 C
        x.Counts(6) = ToCounts((25 + 268.2283) / 149.6063)  ' second temperature, 25 C
        Dim uv = Word(x, &H8E, 2), ov = Word(x, &H90, 2), uvBits = 0, ovBits = 0
        For j = 0 To Math.Min(16, CInt(x.R(13))) - 1
            If x.Counts(16 + j) < uv Then uvBits = uvBits Or (1 << j)
            If x.Counts(16 + j) > ov Then ovBits = ovBits Or (1 << j)
        Next
        x.R(&H54) = x.R(&H54) Or (uvBits >> 8) : x.R(&H55) = x.R(&H55) Or (uvBits And &HFF)
        x.R(&H56) = x.R(&H56) Or (ovBits >> 8) : x.R(&H57) = x.R(&H57) Or (ovBits And &HFF)
        x.R(&H52) = x.R(&H52) Or If(uvBits <> 0, &H80, 0) Or If(ovBits <> 0, &H40, 0)
        For Each kv In x.Stuck : x.R(kv.Key) = x.R(kv.Key) Or kv.Value : Next
    End Sub

    ' Customer checksum readout at 0xF4: a rotating sum over the customer registers 0x02..0xEF.
    Sub Checksum(x As Board)
        Dim s = 0L
        For a = 2 To &HEF : s = ((s << 5) Or (s >> 27)) And &HFFFFFFFFL Xor x.R(a) : Next
        For j = 0 To 3 : x.R(&HF4 + j) = CByte((s >> (24 - 8 * j)) And &HFF) : Next
    End Sub
End Module
