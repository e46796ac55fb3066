Option Strict Off
Option Explicit On

Partial Public Class TableCollection
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MOSCheckRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CheckAverage() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.CheckAverageColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckAverage' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.CheckAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.AverageVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageVerdict' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.AverageVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pct() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.PctColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pct' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Percentile() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.PercentileColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Percentile' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.PercentileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PercentileLowerLimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.PercentileLowerLimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PercentileLowerLimit' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.PercentileLowerLimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CheckPercentile() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.CheckPercentileColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckPercentile' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.CheckPercentileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PercentileVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.PercentileVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PercentileVerdict' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.PercentileVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.TotalVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalVerdict' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.TotalVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageIdentifier() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.AverageIdentifierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageIdentifier' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.AverageIdentifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeasurementNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.MeasurementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeasurementNull()
            Me(Me.tableMOSCheck.MeasurementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBandNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.BandColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBandNull()
            Me(Me.tableMOSCheck.BandColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDirectionNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.DirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDirectionNull()
            Me(Me.tableMOSCheck.DirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSignalNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.SignalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSignalNull()
            Me(Me.tableMOSCheck.SignalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCountNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.CountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCountNull()
            Me(Me.tableMOSCheck.CountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMinimumNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.MinimumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMinimumNull()
            Me(Me.tableMOSCheck.MinimumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMinimumLowerLimitNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.MinimumLowerLimitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMinimumLowerLimitNull()
            Me(Me.tableMOSCheck.MinimumLowerLimitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCheckMinimumNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.CheckMinimumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCheckMinimumNull()
            Me(Me.tableMOSCheck.CheckMinimumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMinimumVerdictNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.MinimumVerdictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMinimumVerdictNull()
            Me(Me.tableMOSCheck.MinimumVerdictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.AverageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageNull()
            Me(Me.tableMOSCheck.AverageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageLowerlimitNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.AverageLowerlimitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageLowerlimitNull()
            Me(Me.tableMOSCheck.AverageLowerlimitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCheckAverageNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.CheckAverageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCheckAverageNull()
            Me(Me.tableMOSCheck.CheckAverageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageVerdictNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.AverageVerdictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageVerdictNull()
            Me(Me.tableMOSCheck.AverageVerdictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPctNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.PctColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPctNull()
            Me(Me.tableMOSCheck.PctColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPercentileNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.PercentileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPercentileNull()
            Me(Me.tableMOSCheck.PercentileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPercentileLowerLimitNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.PercentileLowerLimitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPercentileLowerLimitNull()
            Me(Me.tableMOSCheck.PercentileLowerLimitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCheckPercentileNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.CheckPercentileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCheckPercentileNull()
            Me(Me.tableMOSCheck.CheckPercentileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPercentileVerdictNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.PercentileVerdictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPercentileVerdictNull()
            Me(Me.tableMOSCheck.PercentileVerdictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalVerdictNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.TotalVerdictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalVerdictNull()
            Me(Me.tableMOSCheck.TotalVerdictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageIdentifierNull() As Boolean
            Return Me.IsNull(Me.tableMOSCheck.AverageIdentifierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageIdentifierNull()
            Me(Me.tableMOSCheck.AverageIdentifierColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DelayCheckRow
        Inherits Global.System.Data.DataRow
        
        Private tableDelayCheck As DelayCheckDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDelayCheck = CType(Me.Table,DelayCheckDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Direction() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.DirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Direction' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.DirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Signal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.SignalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Signal' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.SignalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Count() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.CountColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Count' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.CountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Length() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.LengthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Length' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.LengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SpeedFactor() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.SpeedFactorColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeedFactor' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.SpeedFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubtractDelay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.SubtractDelayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubtractDelay' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.SubtractDelayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StartTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.StartTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StartTime' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.StartTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EndTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.EndTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EndTime' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.EndTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Maximum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.MaximumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Maximum' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.MaximumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MaximumUpperlimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.MaximumUpperlimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaximumUpperlimit' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.MaximumUpperlimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CheckMaximum() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.CheckMaximumColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckMaximum' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.CheckMaximumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MaximumVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.MaximumVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaximumVerdict' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.MaximumVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Average() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.AverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Average' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.AverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageUpperLimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.AverageUpperLimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageUpperLimit' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.AverageUpperLimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CheckAverage() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.CheckAverageColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckAverage' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.CheckAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.AverageVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageVerdict' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.AverageVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pct() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.PctColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pct' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Percentile() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.PercentileColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Percentile' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.PercentileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PercentileUpperLimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.PercentileUpperLimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PercentileUpperLimit' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.PercentileUpperLimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CheckPercentile() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.CheckPercentileColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckPercentile' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.CheckPercentileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PercentileVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.PercentileVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PercentileVerdict' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.PercentileVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.TotalVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalVerdict' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.TotalVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageIdentifier() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCheck.AverageIdentifierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageIdentifier' in table 'DelayCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCheck.AverageIdentifierColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
