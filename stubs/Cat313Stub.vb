' Stand-in for the two CAT313 boards: no board is here. It reads the frames (STX text ETX) that
' fmMain sends on stdin and writes its reply frames on stdout; socat runs it behind a pty linked
' as COM<n>. Wire channels 0-7 are the 1st board, 8-15 the 2nd. The voltage applied to wire
' channel n is line n+1 of the text file named on the command line (missing lines are 0 V),
' read again at every frame, as a calibrator's output would be changed by hand.

Module Cat313Stub
    ' Full scale of each range index: 0-4 are 0 to +V, 5-9 are ±V.
    ReadOnly FullScale() As Double = {0.625, 1.25, 2.5, 5, 10, 0.625, 1.25, 2.5, 5, 10}
    ReadOnly chop(15), fw(15), range(15) As String
    ReadOnly zero(15), gain(15) As Double
    ReadOnly scanning(1) As Boolean
    Dim inputFile As String = ""

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then inputFile = args(0)
        For ch As Integer = 0 To 15
            chop(ch) = "1" : fw(ch) = " 17" : range(ch) = "9" : gain(ch) = 1
        Next
        Dim inp As Stream = Console.OpenStandardInput()
        Dim outp As Stream = Console.OpenStandardOutput()
        Dim frame As StringBuilder = Nothing
        Do
            Dim b As Integer = inp.ReadByte()
            If b < 0 Then Exit Do
            If b = 2 Then
                frame = New StringBuilder()
            ElseIf b = 3 AndAlso frame IsNot Nothing Then
                Dim reply() As Byte = Encoding.ASCII.GetBytes(Chr(2) & Answer(frame.ToString()) & Chr(3))
                outp.Write(reply, 0, reply.Length)
                outp.Flush()
                frame = Nothing
            ElseIf frame IsNot Nothing Then
                frame.Append(ChrW(b))
            End If
        Loop
    End Sub

    Function Answer(ByVal cmd As String) As String
        Dim head As String = cmd.Substring(0, Math.Min(3, cmd.Length))
        Dim ch As Integer
        If cmd.Length < 3 OrElse cmd(2) <> ":"c OrElse Not Integer.TryParse(cmd(1), NumberStyles.HexNumber, Nothing, ch) Then Return head & "N"
        Dim arg As String = cmd.Substring(3)
        Select Case cmd(0) & arg
            Case "BZ", "CZ"
                ' The present input becomes the channel's zero; the gain goes back to 1.
                zero(ch) = Volts(ch) : gain(ch) = 1
            Case "CF"
                gain(ch) = FullScale(CInt(range(ch))) / (Volts(ch) - zero(ch))
            Case "SZ", "RZ"
                Return head & "O" & Hex24(&H800000 + Counts(ch, zero(ch)))
            Case "RF"
                Return head & "O" & Hex24(&H200000 * gain(ch))
            Case "FS", "FE"
                scanning(ch \ 8) = (arg = "S")
            Case "G"
                If Not scanning(ch \ 8) Then Return head & "N"
                Dim data As String = head & "O" & ch.ToString("X2")
                For c As Integer = ch To ch + 7
                    Dim v As Double = Counts(c, (Volts(c) - zero(c)) * gain(c))
                    data &= Hex24(If(CInt(range(c)) >= 5, &H800000 + v, v))
                Next
                Return data
            Case Else
                If cmd(0) <> "P"c OrElse arg.Length <> 5 Then Return head & "N"
                chop(ch) = arg.Substring(0, 1) : fw(ch) = arg.Substring(1, 3) : range(ch) = arg.Substring(4, 1)
        End Select
        Return head & "O"
    End Function

    ' Counts of the 24-bit code for v volts at the channel's range (span FS, or 2 FS when bipolar).
    Function Counts(ByVal ch As Integer, ByVal v As Double) As Double
        Dim r As Integer = CInt(range(ch))
        Return v / (FullScale(r) * If(r >= 5, 2, 1)) * &H1000000
    End Function

    Function Hex24(ByVal x As Double) As String
        Return CLng(Math.Max(0, Math.Min(&HFFFFFF, Math.Round(x)))).ToString("X6")
    End Function

    Function Volts(ByVal ch As Integer) As Double
        Dim v As Double
        If File.Exists(inputFile) Then
            Dim lines() As String = File.ReadAllLines(inputFile)
            If ch < lines.Length Then Double.TryParse(lines(ch), NumberStyles.Float, CultureInfo.InvariantCulture, v)
        End If
        Return v
    End Function
End Module
