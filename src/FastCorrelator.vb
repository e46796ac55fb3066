''' <summary>
''' Cross-correlates trace A (the reference) with trace B (A delayed by the path) to find the
''' lag of B behind A. The traces arrive one decimated sample pair at a time through Update or
''' LengthUpdate; the pairs are only collected, and the correlation is computed with an FFT when
''' CorrelationResult is read, so a run costs a few FFTs instead of pairs · CorrPoints products.
''' </summary>
''' <remarks>
''' CorrelationResult(i) belongs to the lag i - Offset in decimated samples, where Offset is 0, or
''' CorrPoints \ 2 in bidirectional mode (16384 points give lags -8192 .. 8191). A caller with
''' decimation SpeedFactor gets x = (i - Offset) · SpeedFactor / 48 ms.
'''
''' The values are linear, dimensionless and between 0 and 1, never dB and never negative. The
''' base is the squared normalized correlation coefficient of each lag, ρ² = (Σ a·b)² / (Σ a² ·
''' Σ b²) over the samples both traces have at that lag: 1 for an exact (scaled) copy, about
''' 1 / (number of products) for unrelated signals. Each lag then takes the largest ρ² within
''' ±LagSmoothing lags, weighted with a Hann taper (1, 0.96, 0.85, 0.69, 0.5, 0.31, 0.15, 0.04).
''' An exact match at one lag thus reads 1 there and forms a symmetric hill of 15 lags, so a
''' caller's moving average of up to ±5 points keeps its highest point at the true lag, and the
''' ratio of the two highest maxima is a usable signal-to-noise figure (a second maximum of
''' 0.25 gives 4).
''' </remarks>
Public Class FastCorrelator
    ''' <summary>
    ''' Half-width of the lag smoothing; LagSmoothing + 1 is the Hann half-period.
    ''' </summary>
    Private Const LagSmoothing As Integer = 7
    ''' <summary>
    ''' Lags with fewer products than this (and than the window) give 0.
    ''' </summary>
    Private Const MinProducts As Integer = 32
    Private _CorrPoints As Integer
    Private _Offset As Integer
    Private _AnalysisSamples As Integer
    Private _CalcLength As Integer
    Private _Windowed As Boolean = False
    Private _A() As Double
    Private _B() As Double
    Private _Count As Integer = 0

    ''' <summary>
    ''' CorrPoints is the number of lags returned (the correlation length in decimated points).
    ''' AnalysisSamples is the analysed span in samples of the undecimated 48 kHz trace; it sizes
    ''' the sample store and, for LengthUpdate, gives the decimation as AnalysisSamples divided
    ''' by the number of pairs received. Bidirectional puts lag 0 in the middle of the result.
    ''' CalcLength is the correlation window of LengthUpdate in undecimated 48 kHz samples (the
    ''' Delay tab's Length, 1024 to 65536, like the 32768 and 65536 correlation lengths the
    ''' callers divide by SpeedFactor themselves); 0 uses every pair.
    ''' </summary>
    Public Sub New(ByVal CorrPoints As Integer, ByVal AnalysisSamples As Integer, ByVal Bidirectional As Boolean, Optional ByVal CalcLength As Integer = 0)
        If CorrPoints < 0 Then CorrPoints = 0
        _CorrPoints = CorrPoints
        If Bidirectional Then _Offset = CorrPoints \ 2
        _AnalysisSamples = AnalysisSamples
        _CalcLength = CalcLength
        ' Every sample of the span at most, even without decimation, plus the closing one.
        ReDim _A(Math.Max(AnalysisSamples, 0))
        ReDim _B(_A.Length - 1)
    End Sub

    ''' <summary>
    ''' Adds one sample pair; the correlation uses every pair, each lag over all samples where
    ''' both traces overlap at that lag.
    ''' </summary>
    Public Sub Update(ByVal SampleA As Single, ByVal SampleB As Single)
        Add(SampleA, SampleB)
    End Sub

    ''' <summary>
    ''' Adds one sample pair; the correlation runs over a window of CalcLength / decimation
    ''' pairs of trace A against trace B at each lag. The window is the one with the most energy
    ''' in A among those for which B holds the matching samples at every lag. If the trace is too
    ''' short for that, the window shrinks to the longest that fits, and only if none fits do
    ''' the far lags correlate over fewer samples.
    ''' </summary>
    Public Sub LengthUpdate(ByVal SampleA As Single, ByVal SampleB As Single)
        _Windowed = True
        Add(SampleA, SampleB)
    End Sub

    Private Sub Add(ByVal SampleA As Single, ByVal SampleB As Single)
        If _Count = _A.Length Then
            ReDim Preserve _A(2 * _A.Length + 15)
            ReDim Preserve _B(_A.Length - 1)
        End If
        ' A sample that is not a number (Normalize of a silent trace) counts as 0.
        If Single.IsNaN(SampleA) Or Single.IsInfinity(SampleA) Then SampleA = 0
        If Single.IsNaN(SampleB) Or Single.IsInfinity(SampleB) Then SampleB = 0
        _A(_Count) = SampleA
        _B(_Count) = SampleB
        _Count += 1
    End Sub

    ''' <summary>
    ''' CorrPoints values, index i for the lag i - Offset of B behind A in decimated samples (see
    ''' the class remarks for the scale). All zero before any pair has arrived.
    ''' </summary>
    Public ReadOnly Property CorrelationResult() As Single()
        Get
            Dim Result(_CorrPoints - 1) As Single
            ' The lags are computed LagSmoothing beyond both ends, so the smoothing is the same
            ' at the ends as inside: Lags values for the lags FirstLag .. LastLag.
            Dim Lags As Integer = _CorrPoints + 2 * LagSmoothing
            Dim Rho2(Lags - 1) As Double
            Dim N As Integer = _Count
            Dim FirstLag As Integer = -_Offset - LagSmoothing
            Dim LastLag As Integer = _CorrPoints - 1 - _Offset + LagSmoothing
            Dim First, Length, Requested, Lo, Hi, Decimation, i, j, n0, n1 As Integer
            Dim Energy, BestEnergy, Ea, Eb, Peak As Double
            Dim SumA(N), SumB(N) As Double
            Dim Size As Integer = 1
            If N = 0 Or _CorrPoints = 0 Then Return Result
            ' Running sums of the squares give the energy of any stretch.
            For i = 0 To N - 1
                SumA(i + 1) = SumA(i) + _A(i) * _A(i)
                SumB(i + 1) = SumB(i) + _B(i) * _B(i)
            Next
            ' The window of A: First .. First + Length - 1.
            First = 0
            Length = N
            If _Windowed And _CalcLength > 0 Then
                Decimation = 1
                If N > 1 Then Decimation = Math.Max(1, CInt(Math.Round(_AnalysisSamples / (N - 1))))
                Requested = Math.Max(1, CInt(Math.Round(_CalcLength / Decimation)))
                ' The longest window for which B holds First + FirstLag .. First + Length - 1 +
                ' LastLag, that is, the matching samples at every lag.
                Lo = Math.Max(0, -FirstLag)
                Length = Math.Min(Requested, N - Lo - Math.Max(0, LastLag))
                If Length < 1 Then
                    ' The trace is shorter than the lag range: the far lags get fewer products.
                    Lo = 0
                    Length = Math.Min(Requested, N)
                End If
                Hi = Math.Max(Lo, N - Length - Math.Max(0, LastLag))
                BestEnergy = -1
                For j = Lo To Hi
                    Energy = SumA(j + Length) - SumA(j)
                    If Energy > BestEnergy Then
                        BestEnergy = Energy
                        First = j
                    End If
                Next
            End If
            ' x = A(First ..), y = B(First + FirstLag ..); then Σ x(n) · y(n + i) is the sum for
            ' lag i + FirstLag, and an FFT of Length + Lags - 1 points or more does not wrap.
            Do While Size < Length + Lags - 1
                Size *= 2
            Loop
            Dim XRe(Size - 1), XIm(Size - 1), YRe(Size - 1), YIm(Size - 1) As Double
            For i = 0 To Length - 1
                XRe(i) = _A(First + i)
            Next
            For i = 0 To Length + Lags - 2
                j = First + FirstLag + i
                If j >= 0 And j < N Then YRe(i) = _B(j)
            Next
            FFT(XRe, XIm, False)
            FFT(YRe, YIm, False)
            ' conj(X) · Y, then back.
            For i = 0 To Size - 1
                Ea = XRe(i) * YRe(i) + XIm(i) * YIm(i)
                Eb = XRe(i) * YIm(i) - XIm(i) * YRe(i)
                YRe(i) = Ea
                YIm(i) = Eb
            Next
            FFT(YRe, YIm, True)
            For i = 0 To Lags - 1
                ' Samples n0 .. n1 of A meet B at this lag.
                j = i + FirstLag
                n0 = Math.Max(First, -j)
                n1 = Math.Min(First + Length - 1, N - 1 - j)
                If n1 - n0 + 1 >= Math.Min(MinProducts, Length) Then
                    Ea = SumA(n1 + 1) - SumA(n0)
                    Eb = SumB(n1 + 1 + j) - SumB(n0 + j)
                    If Ea * Eb > 1.0E-30 Then
                        Rho2(i) = (YRe(i) / Size) ^ 2 / (Ea * Eb)
                        If Rho2(i) > 1 Then Rho2(i) = 1
                    End If
                End If
            Next
            ' Each lag takes the largest Hann-weighted ρ² within ±LagSmoothing lags.
            Dim Weight(LagSmoothing) As Double
            For j = 0 To LagSmoothing
                Weight(j) = 0.5 * (1 + Math.Cos(Math.PI * j / (LagSmoothing + 1)))
            Next
            For i = 0 To _CorrPoints - 1
                Peak = 0
                For j = -LagSmoothing To LagSmoothing
                    If Weight(Math.Abs(j)) * Rho2(i + LagSmoothing + j) > Peak Then Peak = Weight(Math.Abs(j)) * Rho2(i + LagSmoothing + j)
                Next
                Result(i) = CSng(Peak)
            Next
            Return Result
        End Get
    End Property

    ''' <summary>
    ''' In-place radix-2 FFT; the length must be a power of two. The inverse is not scaled.
    ''' </summary>
    Private Shared Sub FFT(ByVal Re() As Double, ByVal Im() As Double, ByVal Inverse As Boolean)
        Dim Size As Integer = Re.Length
        Dim i, j, k, Half, Span, Stride As Integer
        Dim Temp, TRe, TIm, WRe, WIm As Double
        Dim Sign As Double = If(Inverse, 1.0, -1.0)
        Dim CosTable(Size \ 2), SinTable(Size \ 2) As Double
        If Size < 2 Then Return
        For i = 0 To Size \ 2 - 1
            CosTable(i) = Math.Cos(2 * Math.PI * i / Size)
            SinTable(i) = Sign * Math.Sin(2 * Math.PI * i / Size)
        Next
        ' Bit-reversed order.
        j = 0
        For i = 0 To Size - 2
            If i < j Then
                Temp = Re(i) : Re(i) = Re(j) : Re(j) = Temp
                Temp = Im(i) : Im(i) = Im(j) : Im(j) = Temp
            End If
            k = Size \ 2
            Do While k <= j
                j -= k
                k \= 2
            Loop
            j += k
        Next
        Span = 2
        Do While Span <= Size
            Half = Span \ 2
            Stride = Size \ Span
            For i = 0 To Size - 1 Step Span
                For k = 0 To Half - 1
                    WRe = CosTable(k * Stride)
                    WIm = SinTable(k * Stride)
                    j = i + k + Half
                    TRe = WRe * Re(j) - WIm * Im(j)
                    TIm = WRe * Im(j) + WIm * Re(j)
                    Re(j) = Re(i + k) - TRe
                    Im(j) = Im(i + k) - TIm
                    Re(i + k) += TRe
                    Im(i + k) += TIm
                Next
            Next
            Span *= 2
        Loop
    End Sub
End Class
