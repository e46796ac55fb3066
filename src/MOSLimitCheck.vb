''' <summary>
''' Checks speech quality statistics rows against a MOS limit file: the lowest, the average and
''' the Pct percentile of the MOS values must not lie below the limits Minimum, Average and
''' Percentile.
''' </summary>
Public Class MOSLimitCheck
    Inherits LimitCheck

    Public Sub New()
        MyBase.New("MOS", "Statistics", "MOSCheck", "StatisticsResult", "MOS", "Minimum", "MOSMin", "MOSAverage", True,
                   {"Measurement:12", "Band:12", "Direction:10", "Signal:24", "Count:6", "Minimum:8", "MinimumVerdict:15", "Average:8", "AverageVerdict:15", "Pct:5", "Percentile:11", "PercentileVerdict:18", "TotalVerdict:13"},
                   {"No:5", "MOS:6", "DegradedFile:30"})
    End Sub

    ''' <summary>The MOS limit file; set by the caller and read back after the dialog.</summary>
    Public Property MOSLimitFile() As String
        Get
            Return LimitFile
        End Get
        Set(ByVal Value As String)
            LimitFile = Value
        End Set
    End Property

End Class
