' Stand-in for the ECU (none can be had here): opens its end of the serial link and answers
' norteRen's frames from one memory image, so what is written reads back. The program sends
' [command] [page] data [FF-S] [S] [length mod 256]; the ECU answers [command] data [S] [FF-command].
' Logs each frame in hex to stderr. Run under mono with LD_PRELOAD=ptyshim.so:
'   mono Ecu.exe PATH [--code=28] [--mode=2] [--id=32] [--password=0000] [--version=10.3] [--silent] [--afr]
' code: customer code of this build; mode: PC mode 1-3; silent: log frames, answer none;
' afr: play the AFR recorder instead (9-byte frames to 0x5A and 0x69, its record dump to 0x48).
Imports System.IO.Ports

Module Ecu
    ' The image in read-all order: Other 247 · ECT_INJ, ECT_IGN, MAP_INJ 330 each ·
    ' 4 sets of [Oil_Time 840 · Oil_Angle 420 · Ign_Angle 420 · Ign_Time 30 · AFR 420 · Idle_Limit 24 ·
    ' AutoShift 9 · Four_Spare 9] · EX_ADJ 30 · Chg 8 (sent from version 10.3 on).
    Const COMP = 247, SETS = 1237, SETLEN = 2172, EXADJ = 9925, PW = 161
    Dim Img(9962) As Byte
    Dim Code As Integer = 28, Mode As Integer = 2, Id As Integer = &H20, Pass As String = "0000"
    Dim Ver As String = "10.3", Silent As Boolean, Afr As Boolean, Tick As Integer
    ' RT frame (bytes 1-50); RPM, TPS, ECU_ID and flags are set per frame.
    Const RT = "19 6C 80 02 00 0B B8 00 80 06 40 00 90 0A 00 0A 00 00 00 00 00 00 00 00 80 00 80 03 E0 03 E0 02 00 02 00 00 80 00 00 80 00 00 FB 00 00 00 00 00 20 00"

    Sub Main(args As String())
        For Each a In args.Skip(1)
            Dim v = a.Substring(a.IndexOf("=") + 1)
            If a.StartsWith("--code=") Then Code = v
            If a.StartsWith("--mode=") Then Mode = v
            If a.StartsWith("--id=") Then Id = v
            If a.StartsWith("--password=") Then Pass = v
            If a.StartsWith("--version=") Then Ver = v
            If a = "--silent" Then Silent = True
            If a = "--afr" Then Afr = True
        Next
        Factory()
        Dim p As New SerialPort(args(0), 38400, Parity.Even, 8, StopBits.Two)
        p.Open()
        Console.Error.WriteLine("ECU stand-in on " & args(0))
        Dim f As New List(Of Byte), t = Date.Now
        Do
            Threading.Thread.Sleep(2)
            Dim n = p.BytesToRead
            If n > 0 Then
                Dim b(n - 1) As Byte
                p.Read(b, 0, n)
                f.AddRange(b)
                t = Date.Now
            ElseIf f.Count > 0 And (Date.Now - t).TotalMilliseconds > 50 Then
                Log("PC>ECU bad", f.ToArray)
                f.Clear()
            End If
            If f.Count >= 5 AndAlso Valid(f) Then
                Log("PC>ECU", f.ToArray)
                Dim r = If(Silent, Nothing, Answer(f.ToArray))
                f.Clear()
                If r IsNot Nothing Then
                    ' The program empties its input right after each write: answer a little later.
                    Threading.Thread.Sleep(5)
                    p.Write(r, 0, r.Length)
                    Log("ECU>PC", r)
                End If
            End If
        Loop
    End Sub

    Sub Log(s As String, f As Byte())
        Console.Error.WriteLine(Date.Now.ToString("HH:mm:ss.fff ") & s & " (" & f.Length & ")" &
            String.Concat(f.Take(64).Select(Function(x) " " & x.ToString("X2"))) & If(f.Length > 64, " ...", ""))
    End Sub

    ' PC frame trailer: ... [FF-S] [S] [length mod 256], S = sum of the bytes before FF-S.
    Function Valid(f As List(Of Byte)) As Boolean
        Dim n = f.Count, s = 0
        For i = 0 To n - 4 : s += f(i) : Next
        Return f(n - 1) = n Mod 256 And f(n - 2) = s Mod 256 And f(n - 3) = 255 - s Mod 256
    End Function

    ' ECU frame: b0 data [S] [FF-b0], S = sum of every byte before it.
    Function Frame(b0 As Integer, data As IEnumerable(Of Byte)) As Byte()
        Dim f As New List(Of Byte) From {b0}
        f.AddRange(data)
        f.Add(f.Sum(Function(x) CInt(x)) Mod 256)
        f.Add(255 - b0)
        Return f.ToArray
    End Function

    Function Answer(f As Byte()) As Byte()
        Dim pg = f(1), n As Integer, o As Integer
        If Afr And (f(0) = &H5A Or f(0) = &H69) Then Return Frame(&HA5, New Byte(5) {})
        Select Case f(0)
            Case &H5A : Return Identity()
            Case &H69 : Return If(pg >= 128, Record(), Live())
            Case &HDC : Return Live()
            Case &H9A
                If pg >> 4 = 10 Then Return Frame(pg, PageA)
                o = Blk(pg, n)
                If o >= 0 Then Return Frame(pg, Img.Skip(o).Take(n))
            Case &HAB : Return Frame(&HAB, Img.Take(EXADJ + 30 + ChgLen))
            Case &H8B
                Factory()
                Return Frame(&H8B, Img.Take(EXADJ + 30 + ChgLen))
            Case &H77 : Return Frame(&H77, PageA)
            Case &H48 : Return AfrDump()
            Case &HCD
                Dim d = f.Skip(2).Take(f.Length - 5).ToArray
                If pg = &HB0 And d.Length = 6 Then
                    Array.Copy(d, 0, Img, PW, 4)
                ElseIf pg >> 4 = 10 And d.Length = 277 + ChgLen() Then
                    Array.Copy(d, 0, Img, 0, COMP)
                    Array.Copy(d, COMP, Img, EXADJ, d.Length - COMP)
                Else
                    ' Fuel pages come in halves: an odd page byte is the second one.
                    o = Blk(pg, n)
                    If o >= 0 And pg >> 4 = 1 Then o += (pg And 1) * 420 : n = 420
                    If o < 0 Or d.Length <> n Then Return Nothing
                    Array.Copy(d, 0, Img, o, n)
                End If
                Return New Byte() {&HCD, pg}
        End Select
        Return Nothing
    End Function

    Function ChgLen() As Integer
        Return If(Val(Ver) > 10.2, 8, 0)
    End Function

    ' Page A / study TPS block: Other · EX_ADJ [· Chg].
    Function PageA() As IEnumerable(Of Byte)
        Return Img.Take(COMP).Concat(Img.Skip(EXADJ).Take(30 + ChgLen))
    End Function

    ' Offset in Img (-1: none) and length n of table page pg >> 4, set (pg And 15) \ 2.
    Function Blk(pg As Integer, ByRef n As Integer) As Integer
        Dim p = pg >> 4, k = (pg And 15) \ 2
        Dim len = {0, 840, 420, 420, 30, 420, 42, 330, 330, 330}, at = {0, 0, 840, 1260, 1680, 1710, 2130}
        If p < 1 Or p > 9 Then Return -1
        n = len(p)
        If p >= 7 Then Return COMP + (p - 7) * 330
        If k < 1 Or k > 4 Then Return -1
        Return SETS + (k - 1) * SETLEN + at(p)
    End Function

    ' Identity: 41 bytes.
    Function Identity() As Byte()
        Dim d = Text.Encoding.ASCII.GetBytes("STANDIN-ECU     " & Ver.PadRight(4).Substring(0, 4) & "240315").ToList
        d.AddRange(New Byte() {Mode << 4, 0, 2, &H31, 0, Code, 0, Id})
        d.AddRange(Img.Skip(PW).Take(4))
        Return Frame(&H5A, d)
    End Function

    ' RT frame: RPM and TPS move on each frame.
    Function Live() As Byte()
        Dim d = RT.Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray
        Tick += 1
        Dim w = Math.Abs(Tick Mod 40 - 20), rpm = 1500 + w * 300, tps = 100 + w * 40
        d(0) = tps \ 4 : d(46) = tps Mod 4
        d(5) = rpm >> 8 : d(6) = rpm And 255
        d(48) = Id
        ' Flags: O2 sensor present (bit 3), as in the record frames; without it the program stops
        ' an AFR recording on the next live frame.
        d(49) = 8
        Return Frame(&HA1, d)
    End Function

    ' AFR record frame (flag bits 2 and 3): four samples of RPM, TPS adc/4 and AFR adc.
    Function Record() As Byte()
        Dim d(49) As Byte
        Tick += 1
        Dim w = Math.Abs(Tick Mod 40 - 20)
        For n = 0 To 3
            Dim rpm = 1500 + (w + n) * 300
            d(5 * n) = rpm >> 8 : d(5 * n + 1) = rpm And 255
            d(5 * n + 2) = 25 + (w + n) * 10
            d(5 * n + 4) = 100
        Next
        d(20) = 100 : d(21) = 128 : d(24) = 251 : d(25) = 2 : d(29) = Id
        d(44) = 10 : d(46) = 3 : d(47) = 224 : d(49) = 12
        Return Frame(&HA1, d)
    End Function

    ' AFR record dump: 14 TPS x 30 RPM cells of words rpmSum, tpsSum, afrSum, count, one
    ' sample each at the table's breakpoints.
    Function AfrDump() As Byte()
        Dim d(3360) As Byte
        For t = 0 To 13
            For r = 0 To 29
                Dim c = 240 * t + 8 * r, rpm = (Img(28 + 2 * r) * 256 + Img(29 + 2 * r)) * 20 \ 64
                d(c) = rpm >> 8 : d(c + 1) = rpm And 255
                d(c + 3) = CInt((0.5 + Img(14 + t) / 50) * 1024 / 20)
                d(c + 4) = 1 : d(c + 5) = 44 : d(c + 7) = 1
            Next
        Next
        Return Frame(&H48, d)
    End Function

    ' Factory image: values that pass the program's proCheckData.
    Sub Factory()
        Array.Clear(Img, 0, Img.Length)
        put(14, {0, 1, 6, 12, 24, 40, 60, 80, 100, 120, 140, 160, 180, 200})
        For i = 0 To 29 : Img(29 + 2 * i) = 25 * (i + 1) Mod 256 : Img(28 + 2 * i) = 25 * (i + 1) >> 8 : Next
        put(88, {230, 207, 184, 161, 139, 116, 93, 70, 48, 26, 23})
        put(99, {236, 220, 200, 174, 143, 113, 87, 67, 49, 36, 26})
        put(110, {230, 215, 195, 169, 143, 118, 97, 77, 61, 49, 38})
        put(121, {15, 36, 56, 77, 97, 118, 138, 159, 179, 200, 220})
        put(PW, Pass.Select(Function(c) Convert.ToInt32(c.ToString, 16)).ToArray)
        put(165, {26, 230})
        put(227, {1}, 11)
        put(COMP + 330, {64}, 330)
        put(COMP + 660, {100}, 330)
        For k = 0 To 3
            Dim s = SETS + k * SETLEN
            put(s, {12, 128}, 840)
            put(s + 1260, {124}, 420)
            put(s + 1680, {50}, 30)
            put(s + 1710, {147}, 420)
            Img(s + 2154 + 3) = 128
        Next
        put(EXADJ, {128}, 30)
    End Sub

    ' Puts v at o, repeated to n bytes.
    Sub put(o As Integer, v As Integer(), Optional n As Integer = 0)
        For i = 0 To Math.Max(n, v.Length) - 1 : Img(o + i) = v(i Mod v.Length) : Next
    End Sub
End Module
