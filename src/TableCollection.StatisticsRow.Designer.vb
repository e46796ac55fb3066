Partial Public Class TableCollection
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ResultRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGainNull() As Boolean
            Return Me.IsNull(Me.tableResult.GainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGainNull()
            Me(Me.tableResult.GainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.tableResult.LengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLengthNull()
            Me(Me.tableResult.LengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRefLevelNull() As Boolean
            Return Me.IsNull(Me.tableResult.RefLevelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRefLevelNull()
            Me(Me.tableResult.RefLevelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDegLevelNull() As Boolean
            Return Me.IsNull(Me.tableResult.DegLevelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDegLevelNull()
            Me(Me.tableResult.DegLevelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAttenuationNull() As Boolean
            Return Me.IsNull(Me.tableResult.AttenuationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAttenuationNull()
            Me(Me.tableResult.AttenuationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAvgDelayNull() As Boolean
            Return Me.IsNull(Me.tableResult.AvgDelayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAvgDelayNull()
            Me(Me.tableResult.AvgDelayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNRRefNull() As Boolean
            Return Me.IsNull(Me.tableResult.SNRRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNRRefNull()
            Me(Me.tableResult.SNRRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNRDegNull() As Boolean
            Return Me.IsNull(Me.tableResult.SNRDegColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNRDegNull()
            Me(Me.tableResult.SNRDegColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRefSpRatioNull() As Boolean
            Return Me.IsNull(Me.tableResult.RefSpRatioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRefSpRatioNull()
            Me(Me.tableResult.RefSpRatioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDegSpRatioNull() As Boolean
            Return Me.IsNull(Me.tableResult.DegSpRatioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDegSpRatioNull()
            Me(Me.tableResult.DegSpRatioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMinDelayNull() As Boolean
            Return Me.IsNull(Me.tableResult.MinDelayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMinDelayNull()
            Me(Me.tableResult.MinDelayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMaxDelayNull() As Boolean
            Return Me.IsNull(Me.tableResult.MaxDelayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMaxDelayNull()
            Me(Me.tableResult.MaxDelayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDegradedFileNull() As Boolean
            Return Me.IsNull(Me.tableResult.DegradedFileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDegradedFileNull()
            Me(Me.tableResult.DegradedFileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAverageIdentifierNull() As Boolean
            Return Me.IsNull(Me.tableResult.AverageIdentifierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAverageIdentifierNull()
            Me(Me.tableResult.AverageIdentifierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsElapsedTimeNull() As Boolean
            Return Me.IsNull(Me.tableResult.ElapsedTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetElapsedTimeNull()
            Me(Me.tableResult.ElapsedTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeNull() As Boolean
            Return Me.IsNull(Me.tableResult.TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeNull()
            Me(Me.tableResult.TimeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class StatisticsRow
        Inherits Global.System.Data.DataRow
        
        Private tableStatistics As StatisticsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableStatistics = CType(Me.Table,StatisticsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property No() As Long
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.NoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Select() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableStatistics._SelectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Select' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics._SelectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Measurement() As String
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.MeasurementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Measurement' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.MeasurementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Band() As String
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.BandColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Band' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.BandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Direction() As String
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.DirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Direction' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.DirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Signal() As String
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.SignalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Signal' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.SignalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Length() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.LengthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Length' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.LengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOSAverage() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.MOSAverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOSAverage' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.MOSAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOSMax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.MOSMaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOSMax' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.MOSMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOSMin() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.MOSMinColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOSMin' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.MOSMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayAverage() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.DelayAverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayAverage' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.DelayAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayMax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.DelayMaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayMax' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.DelayMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayMin() As Double
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.DelayMinColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayMin' in table 'Statistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.DelayMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AverageIdentifier() As String
            Get
                Return CType(Me(Me.tableStatistics.AverageIdentifierColumn),String)
            End Get
            Set
                Me(Me.tableStatistics.AverageIdentifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SignalAverageIdentifier() As String
            Get
                Try 
                    Return CType(Me(Me.tableStatistics.SignalAverageIdentifierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SignalAverageIdentifier' in table 'Statistics' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatistics.SignalAverageIdentifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoNull()
            Me(Me.tableStatistics.NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_SelectNull() As Boolean
            Return Me.IsNull(Me.tableStatistics._SelectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_SelectNull()
            Me(Me.tableStatistics._SelectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeasurementNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.MeasurementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeasurementNull()
            Me(Me.tableStatistics.MeasurementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBandNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.BandColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBandNull()
            Me(Me.tableStatistics.BandColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDirectionNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.DirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDirectionNull()
            Me(Me.tableStatistics.DirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSignalNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.SignalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSignalNull()
            Me(Me.tableStatistics.SignalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.LengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLengthNull()
            Me(Me.tableStatistics.LengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOSAverageNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.MOSAverageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOSAverageNull()
            Me(Me.tableStatistics.MOSAverageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOSMaxNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.MOSMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOSMaxNull()
            Me(Me.tableStatistics.MOSMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOSMinNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.MOSMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOSMinNull()
            Me(Me.tableStatistics.MOSMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayAverageNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.DelayAverageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayAverageNull()
            Me(Me.tableStatistics.DelayAverageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayMaxNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.DelayMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayMaxNull()
            Me(Me.tableStatistics.DelayMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayMinNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.DelayMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayMinNull()
            Me(Me.tableStatistics.DelayMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSignalAverageIdentifierNull() As Boolean
            Return Me.IsNull(Me.tableStatistics.SignalAverageIdentifierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSignalAverageIdentifierNull()
            Me(Me.tableStatistics.SignalAverageIdentifierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetResultRows() As ResultRow()
            If (Me.Table.ChildRelations("StatisticsResult") Is Nothing) Then
                Return New ResultRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("StatisticsResult")),ResultRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DelayStatisticsRow
        Inherits Global.System.Data.DataRow
        
        Private tableDelayStatistics As DelayStatisticsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDelayStatistics = CType(Me.Table,DelayStatisticsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property No() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.NoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Select() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics._SelectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Select' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics._SelectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Direction() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.DirectionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Direction' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.DirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Signal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.SignalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Signal' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.SignalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Length() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.LengthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Length' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.LengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SpeedFactor() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.SpeedFactorColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeedFactor' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.SpeedFactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubtractDelay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.SubtractDelayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubtractDelay' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.SubtractDelayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StartTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.StartTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StartTime' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.StartTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EndTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.EndTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EndTime' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.EndTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayAverage() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.DelayAverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayAverage' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.DelayAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayMax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDelayStatistics.DelayMaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayMax' in table 'DelayStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayStatistics.DelayMaxColumn) = value
            End Set
        End Property
    End Class
    
End Class
