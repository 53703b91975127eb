' Stand-in for the sweep generator and level detector that raltalor drives through its serial port.
' For each command "F" plus the frequency in Hz as 9 digits on standard input, it writes one line with
' the detector's reading of the level at that frequency: the generator's level (-10 dBm, or
' --level DBM) through the device under test, a low-pass with its cutoff in Hz (--lowpass HZ) or,
' without one, the plain through connection. socat joins it to a pseudo-terminal (stubs/device).
Module SweepDevice

    Sub Main(args As String())
        Dim level As Double = -10
        Dim cutoff As Double = 0
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--level"
                    level = Val(args(i + 1))
                Case "--lowpass"
                    cutoff = Val(args(i + 1))
            End Select
        Next
        Dim input As New IO.StreamReader(Console.OpenStandardInput())
        Dim command As New Text.StringBuilder()
        Dim c As Integer = input.Read()
        Do While c >= 0
            If c = AscW("F"c) Then command.Clear()
            command.Append(ChrW(c))
            If command.Length = 10 Then
                Console.WriteLine(Reading(level + Response(Val(command.ToString(1, 9)), cutoff)))
                command.Clear()
            End If
            c = input.Read()
        Loop
    End Sub

    ' The gain in dB of the device under test at frequency f: a low-pass of the fourth power with the
    ' given cutoff, or 0 for the through connection.
    Function Response(f As Double, cutoff As Double) As Double
        If cutoff <= 0 Then Return 0
        Return -10 * Math.Log10(1 + (f / cutoff) ^ 4)
    End Function

    ' The detector's 10-bit count for a level in dBm: 0.25 V at -74 dBm, 25 mV a dB, 2.437 mV a count.
    Function Reading(dbm As Double) As Integer
        Return Math.Max(0, Math.Min(1023, CInt(Math.Round((0.25 + 0.025 * (dbm + 74)) / 0.002437))))
    End Function

End Module
