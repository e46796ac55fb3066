''' <summary>
''' Checks delay statistics rows against a delay limit file: the highest, the average and the Pct
''' percentile of the delay values must not lie above the limits Maximum, Average and Percentile.
''' </summary>
Public Class DelayLimitCheck
    Inherits LimitCheck

    Public Sub New()
        MyBase.New("Delay", "DelayStatistics", "DelayCheck", "DelayStatisticsDelayResult", "Delay", "Maximum", "DelayMax", "DelayAverage", False,
                   {"Direction:10", "Signal:24", "Length:7", "Count:6", "Maximum:8", "MaximumVerdict:15", "Average:8", "AverageVerdict:15", "Pct:5", "Percentile:11", "PercentileVerdict:18", "TotalVerdict:13"},
                   {"No:5", "Time:20", "Delay:9", "SignalToNoise:14"})
    End Sub

    ''' <summary>The delay limit file; set by the caller and read back after the dialog.</summary>
    Public Property DelayLimitFile() As String
        Get
            Return LimitFile
        End Get
        Set(ByVal Value As String)
            LimitFile = Value
        End Set
    End Property

End Class
