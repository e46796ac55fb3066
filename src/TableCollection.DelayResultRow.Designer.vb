Option Strict Off
Option Explicit On

Partial Public Class TableCollection
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DelayStatisticsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayMin() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.DelayMinColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayMin' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.DelayMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SNMax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.SNMaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SNMax' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.SNMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SNMin() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.SNMinColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SNMin' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.SNMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageIdentifier() As String
            Get
                Return CType(Me(Me.tableDelayStatistics.AverageIdentifierColumn),String)
            End Get
            Set
                Me(Me.tableDelayStatistics.AverageIdentifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoNull()
            Me(Me.tableDelayStatistics.NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_SelectNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics._SelectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_SelectNull()
            Me(Me.tableDelayStatistics._SelectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDirectionNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.DirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDirectionNull()
            Me(Me.tableDelayStatistics.DirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSignalNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.SignalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSignalNull()
            Me(Me.tableDelayStatistics.SignalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.LengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLengthNull()
            Me(Me.tableDelayStatistics.LengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpeedFactorNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.SpeedFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpeedFactorNull()
            Me(Me.tableDelayStatistics.SpeedFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSubtractDelayNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.SubtractDelayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSubtractDelayNull()
            Me(Me.tableDelayStatistics.SubtractDelayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStartTimeNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.StartTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStartTimeNull()
            Me(Me.tableDelayStatistics.StartTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEndTimeNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.EndTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEndTimeNull()
            Me(Me.tableDelayStatistics.EndTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayAverageNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.DelayAverageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayAverageNull()
            Me(Me.tableDelayStatistics.DelayAverageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayMaxNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.DelayMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayMaxNull()
            Me(Me.tableDelayStatistics.DelayMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayMinNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.DelayMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayMinNull()
            Me(Me.tableDelayStatistics.DelayMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNMaxNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.SNMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNMaxNull()
            Me(Me.tableDelayStatistics.SNMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNMinNull() As Boolean
            Return Me.IsNull(Me.tableDelayStatistics.SNMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNMinNull()
            Me(Me.tableDelayStatistics.SNMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetDelayResultRows() As DelayResultRow()
            If (Me.Table.ChildRelations("DelayStatisticsDelayResult") Is Nothing) Then
                Return New DelayResultRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("DelayStatisticsDelayResult")),DelayResultRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DelayResultRow
        Inherits Global.System.Data.DataRow
        
        Private tableDelayResult As DelayResultDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDelayResult = CType(Me.Table,DelayResultDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property No() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.NoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Direction() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.DirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Direction' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.DirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Signal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.SignalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Signal' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.SignalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Length() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.LengthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Length' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.LengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SpeedFactor() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.SpeedFactorColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeedFactor' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.SpeedFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubtractDelay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.SubtractDelayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubtractDelay' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.SubtractDelayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Time() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.TimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Time' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Delay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.DelayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Delay' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.DelayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SignalToNoise() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.SignalToNoiseColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SignalToNoise' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.SignalToNoiseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CrossCorrelationFile() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.CrossCorrelationFileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CrossCorrelationFile' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.CrossCorrelationFileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageIdentifier() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.AverageIdentifierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageIdentifier' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.AverageIdentifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ElapsedTime() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayResult.ElapsedTimeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ElapsedTime' in table 'DelayResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayResult.ElapsedTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayStatisticsRow() As DelayStatisticsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("DelayStatisticsDelayResult")),DelayStatisticsRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("DelayStatisticsDelayResult"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoNull()
            Me(Me.tableDelayResult.NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDirectionNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.DirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDirectionNull()
            Me(Me.tableDelayResult.DirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSignalNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.SignalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSignalNull()
            Me(Me.tableDelayResult.SignalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.LengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLengthNull()
            Me(Me.tableDelayResult.LengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpeedFactorNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.SpeedFactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpeedFactorNull()
            Me(Me.tableDelayResult.SpeedFactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSubtractDelayNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.SubtractDelayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSubtractDelayNull()
            Me(Me.tableDelayResult.SubtractDelayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeNull()
            Me(Me.tableDelayResult.TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.DelayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayNull()
            Me(Me.tableDelayResult.DelayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSignalToNoiseNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.SignalToNoiseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSignalToNoiseNull()
            Me(Me.tableDelayResult.SignalToNoiseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCrossCorrelationFileNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.CrossCorrelationFileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCrossCorrelationFileNull()
            Me(Me.tableDelayResult.CrossCorrelationFileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageIdentifierNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.AverageIdentifierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageIdentifierNull()
            Me(Me.tableDelayResult.AverageIdentifierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsElapsedTimeNull() As Boolean
            Return Me.IsNull(Me.tableDelayResult.ElapsedTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetElapsedTimeNull()
            Me(Me.tableDelayResult.ElapsedTimeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class MOSCheckRow
        Inherits Global.System.Data.DataRow
        
        Private tableMOSCheck As MOSCheckDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMOSCheck = CType(Me.Table,MOSCheckDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Measurement() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.MeasurementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Measurement' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.MeasurementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Band() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.BandColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Band' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.BandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Direction() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.DirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Direction' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.DirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Signal() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.SignalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Signal' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.SignalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Count() As Long
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.CountColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Count' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.CountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Minimum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.MinimumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Minimum' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.MinimumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MinimumLowerLimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.MinimumLowerLimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MinimumLowerLimit' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.MinimumLowerLimitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CheckMinimum() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.CheckMinimumColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckMinimum' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.CheckMinimumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MinimumVerdict() As String
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.MinimumVerdictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MinimumVerdict' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.MinimumVerdictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Average() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.AverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Average' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.AverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageLowerlimit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMOSCheck.AverageLowerlimitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageLowerlimit' in table 'MOSCheck' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMOSCheck.AverageLowerlimitColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
