Option Strict Off
Option Explicit On

Partial Public Class TableCollection
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MOSCheckDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMOSCheckRow(ByVal Measurement As String, ByVal Band As String, ByVal Direction As String, ByVal Signal As String, ByVal Count As Long, ByVal Minimum As Double, ByVal MinimumLowerLimit As Double, ByVal CheckMinimum As Boolean, ByVal MinimumVerdict As String, ByVal Average As Double, ByVal AverageLowerlimit As Double, ByVal CheckAverage As Boolean, ByVal AverageVerdict As String, ByVal Pct As Double, ByVal Percentile As Double, ByVal PercentileLowerLimit As Double, ByVal CheckPercentile As Boolean, ByVal PercentileVerdict As String, ByVal TotalVerdict As String, ByVal AverageIdentifier As String) As MOSCheckRow
            Dim rowMOSCheckRow As MOSCheckRow = CType(Me.NewRow,MOSCheckRow)
            Dim columnValuesArray() As Object = New Object() {Measurement, Band, Direction, Signal, Count, Minimum, MinimumLowerLimit, CheckMinimum, MinimumVerdict, Average, AverageLowerlimit, CheckAverage, AverageVerdict, Pct, Percentile, PercentileLowerLimit, CheckPercentile, PercentileVerdict, TotalVerdict, AverageIdentifier}
            rowMOSCheckRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMOSCheckRow)
            Return rowMOSCheckRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MOSCheckDataTable = CType(MyBase.Clone,MOSCheckDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MOSCheckDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnMeasurement = MyBase.Columns("Measurement")
            Me.columnBand = MyBase.Columns("Band")
            Me.columnDirection = MyBase.Columns("Direction")
            Me.columnSignal = MyBase.Columns("Signal")
            Me.columnCount = MyBase.Columns("Count")
            Me.columnMinimum = MyBase.Columns("Minimum")
            Me.columnMinimumLowerLimit = MyBase.Columns("MinimumLowerLimit")
            Me.columnCheckMinimum = MyBase.Columns("CheckMinimum")
            Me.columnMinimumVerdict = MyBase.Columns("MinimumVerdict")
            Me.columnAverage = MyBase.Columns("Average")
            Me.columnAverageLowerlimit = MyBase.Columns("AverageLowerlimit")
            Me.columnCheckAverage = MyBase.Columns("CheckAverage")
            Me.columnAverageVerdict = MyBase.Columns("AverageVerdict")
            Me.columnPct = MyBase.Columns("Pct")
            Me.columnPercentile = MyBase.Columns("Percentile")
            Me.columnPercentileLowerLimit = MyBase.Columns("PercentileLowerLimit")
            Me.columnCheckPercentile = MyBase.Columns("CheckPercentile")
            Me.columnPercentileVerdict = MyBase.Columns("PercentileVerdict")
            Me.columnTotalVerdict = MyBase.Columns("TotalVerdict")
            Me.columnAverageIdentifier = MyBase.Columns("AverageIdentifier")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnMeasurement = New Global.System.Data.DataColumn("Measurement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeasurement)
            Me.columnBand = New Global.System.Data.DataColumn("Band", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBand)
            Me.columnDirection = New Global.System.Data.DataColumn("Direction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirection)
            Me.columnSignal = New Global.System.Data.DataColumn("Signal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSignal)
            Me.columnCount = New Global.System.Data.DataColumn("Count", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount)
            Me.columnMinimum = New Global.System.Data.DataColumn("Minimum", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMinimum)
            Me.columnMinimumLowerLimit = New Global.System.Data.DataColumn("MinimumLowerLimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMinimumLowerLimit)
            Me.columnCheckMinimum = New Global.System.Data.DataColumn("CheckMinimum", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckMinimum)
            Me.columnMinimumVerdict = New Global.System.Data.DataColumn("MinimumVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMinimumVerdict)
            Me.columnAverage = New Global.System.Data.DataColumn("Average", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverage)
            Me.columnAverageLowerlimit = New Global.System.Data.DataColumn("AverageLowerlimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageLowerlimit)
            Me.columnCheckAverage = New Global.System.Data.DataColumn("CheckAverage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckAverage)
            Me.columnAverageVerdict = New Global.System.Data.DataColumn("AverageVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageVerdict)
            Me.columnPct = New Global.System.Data.DataColumn("Pct", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPct)
            Me.columnPercentile = New Global.System.Data.DataColumn("Percentile", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentile)
            Me.columnPercentileLowerLimit = New Global.System.Data.DataColumn("PercentileLowerLimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentileLowerLimit)
            Me.columnCheckPercentile = New Global.System.Data.DataColumn("CheckPercentile", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckPercentile)
            Me.columnPercentileVerdict = New Global.System.Data.DataColumn("PercentileVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentileVerdict)
            Me.columnTotalVerdict = New Global.System.Data.DataColumn("TotalVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalVerdict)
            Me.columnAverageIdentifier = New Global.System.Data.DataColumn("AverageIdentifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageIdentifier)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMOSCheckRow() As MOSCheckRow
            Return CType(Me.NewRow,MOSCheckRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MOSCheckRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MOSCheckRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MOSCheckRowChangedEvent) Is Nothing) Then
                RaiseEvent MOSCheckRowChanged(Me, New MOSCheckRowChangeEvent(CType(e.Row,MOSCheckRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MOSCheckRowChangingEvent) Is Nothing) Then
                RaiseEvent MOSCheckRowChanging(Me, New MOSCheckRowChangeEvent(CType(e.Row,MOSCheckRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MOSCheckRowDeletedEvent) Is Nothing) Then
                RaiseEvent MOSCheckRowDeleted(Me, New MOSCheckRowChangeEvent(CType(e.Row,MOSCheckRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MOSCheckRowDeletingEvent) Is Nothing) Then
                RaiseEvent MOSCheckRowDeleting(Me, New MOSCheckRowChangeEvent(CType(e.Row,MOSCheckRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMOSCheckRow(ByVal row As MOSCheckRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As TableCollection = New TableCollection()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MOSCheckDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DelayCheckDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDirection As Global.System.Data.DataColumn
        
        Private columnSignal As Global.System.Data.DataColumn
        
        Private columnCount As Global.System.Data.DataColumn
        
        Private columnLength As Global.System.Data.DataColumn
        
        Private columnSpeedFactor As Global.System.Data.DataColumn
        
        Private columnSubtractDelay As Global.System.Data.DataColumn
        
        Private columnStartTime As Global.System.Data.DataColumn
        
        Private columnEndTime As Global.System.Data.DataColumn
        
        Private columnMaximum As Global.System.Data.DataColumn
        
        Private columnMaximumUpperlimit As Global.System.Data.DataColumn
        
        Private columnCheckMaximum As Global.System.Data.DataColumn
        
        Private columnMaximumVerdict As Global.System.Data.DataColumn
        
        Private columnAverage As Global.System.Data.DataColumn
        
        Private columnAverageUpperLimit As Global.System.Data.DataColumn
        
        Private columnCheckAverage As Global.System.Data.DataColumn
        
        Private columnAverageVerdict As Global.System.Data.DataColumn
        
        Private columnPct As Global.System.Data.DataColumn
        
        Private columnPercentile As Global.System.Data.DataColumn
        
        Private columnPercentileUpperLimit As Global.System.Data.DataColumn
        
        Private columnCheckPercentile As Global.System.Data.DataColumn
        
        Private columnPercentileVerdict As Global.System.Data.DataColumn
        
        Private columnTotalVerdict As Global.System.Data.DataColumn
        
        Private columnAverageIdentifier As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DelayCheck"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SignalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSignal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SpeedFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeedFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SubtractDelayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubtractDelay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StartTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EndTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MaximumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaximum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MaximumUpperlimitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaximumUpperlimit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CheckMaximumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCheckMaximum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MaximumVerdictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaximumVerdict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AverageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAverage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AverageUpperLimitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAverageUpperLimit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CheckAverageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCheckAverage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AverageVerdictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAverageVerdict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PercentileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PercentileUpperLimitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentileUpperLimit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CheckPercentileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCheckPercentile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PercentileVerdictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentileVerdict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalVerdictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalVerdict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AverageIdentifierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAverageIdentifier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DelayCheckRow
            Get
                Return CType(Me.Rows(index),DelayCheckRow)
            End Get
        End Property
        
        Public Event DelayCheckRowChanging As DelayCheckRowChangeEventHandler
        
        Public Event DelayCheckRowChanged As DelayCheckRowChangeEventHandler
        
        Public Event DelayCheckRowDeleting As DelayCheckRowChangeEventHandler
        
        Public Event DelayCheckRowDeleted As DelayCheckRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDelayCheckRow(ByVal row As DelayCheckRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDelayCheckRow(ByVal Direction As String, ByVal Signal As String, ByVal Count As Long, ByVal Length As Long, ByVal SpeedFactor As Long, ByVal SubtractDelay As Double, ByVal StartTime As Date, ByVal EndTime As Date, ByVal Maximum As Double, ByVal MaximumUpperlimit As Double, ByVal CheckMaximum As Boolean, ByVal MaximumVerdict As String, ByVal Average As Double, ByVal AverageUpperLimit As Double, ByVal CheckAverage As Boolean, ByVal AverageVerdict As String, ByVal Pct As Double, ByVal Percentile As Double, ByVal PercentileUpperLimit As Double, ByVal CheckPercentile As Boolean, ByVal PercentileVerdict As String, ByVal TotalVerdict As String, ByVal AverageIdentifier As String) As DelayCheckRow
            Dim rowDelayCheckRow As DelayCheckRow = CType(Me.NewRow,DelayCheckRow)
            Dim columnValuesArray() As Object = New Object() {Direction, Signal, Count, Length, SpeedFactor, SubtractDelay, StartTime, EndTime, Maximum, MaximumUpperlimit, CheckMaximum, MaximumVerdict, Average, AverageUpperLimit, CheckAverage, AverageVerdict, Pct, Percentile, PercentileUpperLimit, CheckPercentile, PercentileVerdict, TotalVerdict, AverageIdentifier}
            rowDelayCheckRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDelayCheckRow)
            Return rowDelayCheckRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DelayCheckDataTable = CType(MyBase.Clone,DelayCheckDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DelayCheckDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDirection = MyBase.Columns("Direction")
            Me.columnSignal = MyBase.Columns("Signal")
            Me.columnCount = MyBase.Columns("Count")
            Me.columnLength = MyBase.Columns("Length")
            Me.columnSpeedFactor = MyBase.Columns("SpeedFactor")
            Me.columnSubtractDelay = MyBase.Columns("SubtractDelay")
            Me.columnStartTime = MyBase.Columns("StartTime")
            Me.columnEndTime = MyBase.Columns("EndTime")
            Me.columnMaximum = MyBase.Columns("Maximum")
            Me.columnMaximumUpperlimit = MyBase.Columns("MaximumUpperlimit")
            Me.columnCheckMaximum = MyBase.Columns("CheckMaximum")
            Me.columnMaximumVerdict = MyBase.Columns("MaximumVerdict")
            Me.columnAverage = MyBase.Columns("Average")
            Me.columnAverageUpperLimit = MyBase.Columns("AverageUpperLimit")
            Me.columnCheckAverage = MyBase.Columns("CheckAverage")
            Me.columnAverageVerdict = MyBase.Columns("AverageVerdict")
            Me.columnPct = MyBase.Columns("Pct")
            Me.columnPercentile = MyBase.Columns("Percentile")
            Me.columnPercentileUpperLimit = MyBase.Columns("PercentileUpperLimit")
            Me.columnCheckPercentile = MyBase.Columns("CheckPercentile")
            Me.columnPercentileVerdict = MyBase.Columns("PercentileVerdict")
            Me.columnTotalVerdict = MyBase.Columns("TotalVerdict")
            Me.columnAverageIdentifier = MyBase.Columns("AverageIdentifier")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDirection = New Global.System.Data.DataColumn("Direction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirection)
            Me.columnSignal = New Global.System.Data.DataColumn("Signal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSignal)
            Me.columnCount = New Global.System.Data.DataColumn("Count", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount)
            Me.columnLength = New Global.System.Data.DataColumn("Length", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLength)
            Me.columnSpeedFactor = New Global.System.Data.DataColumn("SpeedFactor", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeedFactor)
            Me.columnSubtractDelay = New Global.System.Data.DataColumn("SubtractDelay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubtractDelay)
            Me.columnStartTime = New Global.System.Data.DataColumn("StartTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartTime)
            Me.columnEndTime = New Global.System.Data.DataColumn("EndTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndTime)
            Me.columnMaximum = New Global.System.Data.DataColumn("Maximum", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaximum)
            Me.columnMaximumUpperlimit = New Global.System.Data.DataColumn("MaximumUpperlimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaximumUpperlimit)
            Me.columnCheckMaximum = New Global.System.Data.DataColumn("CheckMaximum", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckMaximum)
            Me.columnMaximumVerdict = New Global.System.Data.DataColumn("MaximumVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaximumVerdict)
            Me.columnAverage = New Global.System.Data.DataColumn("Average", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverage)
            Me.columnAverageUpperLimit = New Global.System.Data.DataColumn("AverageUpperLimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageUpperLimit)
            Me.columnCheckAverage = New Global.System.Data.DataColumn("CheckAverage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckAverage)
            Me.columnAverageVerdict = New Global.System.Data.DataColumn("AverageVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageVerdict)
            Me.columnPct = New Global.System.Data.DataColumn("Pct", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPct)
            Me.columnPercentile = New Global.System.Data.DataColumn("Percentile", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentile)
            Me.columnPercentileUpperLimit = New Global.System.Data.DataColumn("PercentileUpperLimit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentileUpperLimit)
            Me.columnCheckPercentile = New Global.System.Data.DataColumn("CheckPercentile", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckPercentile)
            Me.columnPercentileVerdict = New Global.System.Data.DataColumn("PercentileVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentileVerdict)
            Me.columnTotalVerdict = New Global.System.Data.DataColumn("TotalVerdict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalVerdict)
            Me.columnAverageIdentifier = New Global.System.Data.DataColumn("AverageIdentifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageIdentifier)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDelayCheckRow() As DelayCheckRow
            Return CType(Me.NewRow,DelayCheckRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DelayCheckRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DelayCheckRow)
        End Function
        
    End Class
    
End Class
