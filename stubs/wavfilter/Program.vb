' STAND-IN for the outside tool wavfilter.exe that MeasurementFunctions.PreFilter starts:
'   wavfilter "<in.wav>" "<out.wav>" "<equalization file>" -b <bits> -f <taps>
' Filters the input (mono mix) with a linear-phase FIR of the given length whose magnitude follows
' the equalization file (frequency and correction in dB a line, interpolated over log frequency;
' an empty name or a missing or empty file gives a unity filter). The filter delay is compensated,
' so the output stays time-aligned with the input. The result is scaled down if it would clip
' (peak above 0.99 FS is brought to 0.9 FS), written with the given bits, and the scale factor is
' written as the first line of SCALE.TXT in the current folder.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports UPx

Module Program

    Function Main(args As String()) As Integer
        Try
            Dim files As New List(Of String)
            Dim bits As Integer = 16, taps As Integer = 1024
            Dim i As Integer = 0
            While i < args.Length
                If (args(i) = "-b" OrElse args(i) = "-f") AndAlso i + 1 < args.Length Then
                    Dim v As Integer = Integer.Parse(args(i + 1), CultureInfo.InvariantCulture)
                    If args(i) = "-b" Then bits = v Else taps = v
                    i += 2
                Else
                    files.Add(args(i))
                    i += 1
                End If
            End While
            If files.Count < 2 OrElse taps < 1 Then
                Console.Error.WriteLine("usage: wavfilter <in.wav> <out.wav> [<equalization file>] [-b bits] [-f taps]")
                Return 2
            End If
            Dim input As String = FindFile(files(0))
            If input Is Nothing Then Throw New FileNotFoundException("input not found: " & files(0))
            Dim w As WavData = ReadWav(input)

            Dim ef As Double() = Nothing, edb As Double() = Nothing
            Dim eqFile As String = If(files.Count > 2, FindFile(files(2)), Nothing)
            If eqFile IsNot Nothing Then ReadEq(eqFile, ef, edb)
            If ef Is Nothing OrElse ef.Length = 0 Then Console.Error.WriteLine("wavfilter: no equalization data, unity filter")

            ' Odd length L (taps, or taps - 1 with a zero last tap) so the delay (L - 1) / 2 is whole.
            Dim L As Integer = If(taps Mod 2 = 0, taps - 1, taps), M As Integer = (L - 1) \ 2
            Dim H(M) As Double
            For k As Integer = 0 To M
                H(k) = Math.Pow(10, EqAt(ef, edb, k * CDbl(w.Rate) / L) / 20)
            Next
            Dim fir(L - 1) As Double
            For n As Integer = 0 To L - 1
                Dim s As Double = H(0)
                For k As Integer = 1 To M
                    s += 2 * H(k) * Math.Cos(2 * Math.PI * k * (n - M) / L)
                Next
                fir(n) = s / L * (0.5 - 0.5 * Math.Cos(2 * Math.PI * (n + 1) / (L + 1)))
            Next

            Dim y As Double() = Convolve(w.Samples, fir, M)
            Dim peak As Double = 0
            For Each v As Double In y
                peak = Math.Max(peak, Math.Abs(v))
            Next
            Dim scale As Double = If(peak > 0.99, 0.9 / peak, 1.0)
            For n As Integer = 0 To y.Length - 1
                y(n) *= scale
            Next
            WriteWav(files(1), y, w.Rate, bits)
            File.WriteAllText("SCALE.TXT", scale.ToString("0.000000", CultureInfo.InvariantCulture) & Environment.NewLine)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("wavfilter: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
