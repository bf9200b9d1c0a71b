' Stand-in for the apparatus' controller (a device that can't be had here). It answers on a serial
' line (a pseudo-terminal) in the ASCII protocol that K_COMM and K_NEXT speak:
'   <L><hex n>?            variable read, L = G..Z    -> 4 hex digits + CR
'   <L><hex n>=<hex v> CR  variable write             -> "."  ("?" for an unknown letter)
'   80@                    IO read (inputs)           -> 2 hex digits + CR
'   80:<hex v> CR          IO write (outputs)         -> no reply
'   <hex a><               memory read                -> 4 hex digits + CR
'   <hex a>[               curve packet a / S3        -> 150 hex characters + CR
' Values are 16-bit two's complement. Nothing is sent unasked.
' It models one pressure-time curve per test (K0 = 1 for the 20-l sphere, 21 for the 1 m3 vessel,
' ignition delay T0 in 5 counts per ms) and derives every result register from it, the pressure
' amplifier (V0 run/hold, V1/V2, W1/W2, offsets J1/J2, test DAC U1), the RAM and EPROM tests and
' the quality record (X5..X7, Y0..Y6), which holds the maker's first setup.
' Arguments: the device, then optional --pex=<bar> (0: the dust does not ignite), --t1=<ms> (the
' combustion time) and --faulty (an amplifier with a large offset and a wrong gain).
Module Controller

    Const Samples As Integer = 500
    Const Letters As String = "GHIJKLMNOPQRSTUVWXYZ"

    ReadOnly Regs(19, 15) As Short
    ReadOnly Mem As New Dictionary(Of Integer, Integer) From {{&H80, &H9915}, {&H82, 112}, {&H8002, 0}}
    Dim Outputs As Integer
    Const Inputs As Integer = &HFE              ' active low: bit 0 safety switch closed
    Dim Pex As Double = 7.0
    Dim Burn As Double = 0                      ' combustion time t1 in ms; 0: the vessel's own
    Dim Offset() As Integer = {0, 9, -6}        ' amplifier offsets of channels 1 and 2 in counts
    Dim Gain As Double = 1.0
    ReadOnly Curve(2, Samples - 1) As Integer   ' 12-bit samples, 100 = the pressure at ignition

    Sub Main(ByVal args As String())
        For Each a As String In args
            If a.StartsWith("--pex=") Then Pex = Val(a.Substring(6))
            If a.StartsWith("--t1=") Then Burn = Val(a.Substring(5))
            If a = "--faulty" Then Offset = {0, 80, 75} : Gain = 1.25
        Next
        SetReg("I", 0, 1)          ' bit 0: trigger free
        SetReg("L", 1, 3)          ' sensor type and calibration points of sensor 1 (absolute)
        SetReg("L", 2, 1000) : SetReg("L", 3, 2148) : SetReg("L", 4, 2148)
        SetReg("L", 5, 10000) : SetReg("L", 6, 3048) : SetReg("L", 7, 3048)
        SetReg("U", 1, 2000)
        SetReg("X", 5, 12) : SetReg("X", 6, 345) : SetReg("X", 7, 7)
        SetReg("Y", 0, 906) : SetReg("Y", 1, 15) : SetReg("Y", 2, 6677)   ' the maker's first setup: 09.06.15 by BM
        SetReg("Z", 1, &H120)      ' firmware
        SetReg("S", 0, 200) : SetReg("S", 3, 75)

        Using port As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1),
              reply_to As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim cmd As New Text.StringBuilder
            Do
                Dim b As Integer = port.ReadByte()
                If b < 0 Then Threading.Thread.Sleep(50) : Continue Do
                Dim c As Char = Chr(b)
                If "?@<[".Contains(c) Or c = vbCr Then
                    Dim reply As String = Answer(cmd.ToString, c)
                    cmd.Clear()
                    If reply <> "" Then
                        Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(reply)
                        reply_to.Write(bytes, 0, bytes.Length)
                        reply_to.Flush()
                    End If
                ElseIf c <> vbLf Then
                    cmd.Append(c)
                End If
            Loop
        End Using
    End Sub

    Function Hex4(ByVal v As Integer) As String
        Return (v And &HFFFF).ToString("X4")
    End Function

    Function Reg(ByVal letter As String, ByVal n As Integer) As Integer
        Return Regs(Letters.IndexOf(letter), n)
    End Function

    Sub SetReg(ByVal letter As String, ByVal n As Integer, ByVal v As Integer)
        Regs(Letters.IndexOf(letter), n) = CShort(If(v > 32767, v - 65536, v))
    End Sub

    Function Answer(ByVal cmd As String, ByVal ending As Char) As String
        Try
            Select Case ending
                Case "@"c
                    Return (Inputs And &HFF).ToString("X2") & vbCr
                Case "<"c
                    Dim v As Integer = 0
                    Mem.TryGetValue(Convert.ToInt32(cmd, 16), v)
                    Return Hex4(v) & vbCr
                Case "["c
                    Return Packet(Convert.ToInt32(cmd, 16) \ Math.Max(1, Reg("S", 3))) & vbCr
                Case "?"c
                    Dim letter As String = cmd.Substring(0, 1)
                    If Not Letters.Contains(letter) Or cmd.Length < 2 Then Return "?"
                    Return Hex4(Read(letter, Convert.ToInt32(cmd.Substring(1), 16))) & vbCr
                Case Else ' CR: a write
                    If cmd.StartsWith("80:") Then Outputs = Convert.ToInt32(cmd.Substring(3), 16) : Return ""
                    Dim eq As Integer = cmd.IndexOf("=")
                    Dim letter As String = cmd.Substring(0, 1)
                    If eq < 2 Or Not Letters.Contains(letter) Then Return "?"
                    Write(letter, Convert.ToInt32(cmd.Substring(1, eq - 1), 16), Convert.ToInt32(cmd.Substring(eq + 1), 16))
                    Return "."
            End Select
        Catch ex As Exception
            Return Chr(27)
        End Try
    End Function

    ' The amplifier: a channel reads its offset plus the test charge of the DAC (U1 below 2000),
    ' less the offset the program wrote to J.
    Function Amplifier(ByVal ch As Integer) As Integer
        Return Offset(ch) + CInt(Gain * (2000 - Reg("U", 1)) / 2)
    End Function

    Function Read(ByVal letter As String, ByVal n As Integer) As Integer
        If letter = "W" And (n = 1 Or n = 2) Then Return Amplifier(n)
        If letter = "V" And (n = 1 Or n = 2) Then Return Amplifier(n) - Reg("J", n)
        Return Reg(letter, n)
    End Function

    Sub Write(ByVal letter As String, ByVal n As Integer, ByVal v As Integer)
        SetReg(letter, n, v)
        If letter <> "K" Or n <> 0 Then Exit Sub
        Select Case v
            Case 1, 21                  ' test in the 20-l sphere or the 1 m3 vessel
                Explosion(v = 21)
                SetReg("K", 0, 0)
            Case 2, 22, 8               ' closing the outlet, recalculation: done at once
                SetReg("K", 0, 0)
            Case 6, 9                   ' RAM and EPROM test: passed
                SetReg("Z", 0, 0)
                SetReg("K", 0, 0)
        End Select
    End Sub

    ''' <summary>
    ''' One test: the dispersion from td lifts the pressure from Pa to the ignition pressure; at
    ''' tz = td + tv the dust ignites and the pressure rises by Pex within t1, then cools down.
    ''' Channel 2 reads 2 % lower. The result registers are read off the curve.
    ''' </summary>
    Sub Explosion(ByVal m3 As Boolean)
        Dim res As Double = If(m3, 2.0, 0.4)           ' ms per sample
        Dim td As Double = If(m3, 20, 10)
        Dim Pa As Double = If(m3, 0, -0.6)
        Dim t1 As Double = If(Burn > 0, Burn, If(m3, 100, 40))
        Dim tz As Double = td + Reg("T", 0) / 5.0
        SetReg("S", 0, CInt(1000 * res / 2))
        For ch As Integer = 1 To 2
            Dim scale As Double = If(ch = 1, 1.0, 0.98)
            Dim best As Integer = 0, bestB As Integer = 0, top As Integer = 0
            For k As Integer = 0 To Samples - 1
                Dim t As Double = k * res, p As Double
                If t < td Then
                    p = Pa
                ElseIf t < tz Or Pex = 0 Then
                    p = Pa * Math.Exp(-(t - td) / 12)
                ElseIf t < tz + t1 Then
                    p = Pa * Math.Exp(-(t - td) / 12) + scale * Pex * (1 - Math.Cos(Math.PI * (t - tz) / t1)) / 2
                Else
                    p = scale * Pex * Math.Exp(-(t - tz - t1) / 1000)
                End If
                Curve(ch, k) = Math.Max(0, Math.Min(4095, CInt(100 * p) + 100))
                If Curve(ch, k) > Curve(ch, top) Then top = k
                If k > 0 AndAlso Curve(ch, k) - Curve(ch, k - 1) > Curve(ch, best + 1) - Curve(ch, best) Then best = k - 1
                If k >= 5 AndAlso Curve(ch, k) - Curve(ch, k - 5) > Curve(ch, bestB + 5) - Curve(ch, bestB) Then bestB = k - 5
            Next
            Dim z As Integer = Math.Min(Samples - 1, CInt(tz / res))
            SetReg("T", ch, CInt(5 * td))
            SetReg("G", ch, CInt(100 * Pa))
            SetReg("H", ch, Curve(ch, z))
            SetReg("P", ch, Curve(ch, top) - Curve(ch, z))
            SetReg("Q", ch, CInt(5 * top * res))
            ' rate a: steepest step between two samples; b: steepest over five samples (bar/s)
            SetReg("R", ch - 1, CInt(1000 * (Curve(ch, best + 1) - Curve(ch, best)) / 100 / res))
            SetReg("R", ch + 1, CInt(1000 * (Curve(ch, bestB + 5) - Curve(ch, bestB)) / 100 / (5 * res)))
            SetReg("M", ch - 1, CInt(5 * (best + 0.5) * res))
            SetReg("M", ch + 1, CInt(5 * (bestB + 2.5) * res))
            SetReg("N", ch - 1, (Curve(ch, best) + Curve(ch, best + 1)) \ 2 - Curve(ch, z))
            SetReg("N", ch + 1, (Curve(ch, bestB) + Curve(ch, bestB + 5)) \ 2 - Curve(ch, z))
        Next
        SetReg("T", 3, CInt(5 * tz))
        SetReg("H", 0, Reg("H", 1))
    End Sub

    ' 25 groups of 6 characters: high bytes of channels 1 and 2, then their low nibbles.
    Function Packet(ByVal no As Integer) As String
        Dim s As New Text.StringBuilder
        For k As Integer = no * 25 To no * 25 + 24
            Dim v1 As Integer = If(k < Samples, Curve(1, k), 0), v2 As Integer = If(k < Samples, Curve(2, k), 0)
            s.Append((v1 >> 4).ToString("X2")).Append((v2 >> 4).ToString("X2"))
            s.Append((v1 And 15).ToString("X1")).Append((v2 And 15).ToString("X1"))
        Next
        Return s.ToString
    End Function
End Module
