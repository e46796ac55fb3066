' Defines two typed tables inside a DataSet, StatisticsDataTable and DelayStatisticsDataTable,
' each with a fixed set of columns and typed row access. Each table keeps private fields that
' point at its column objects. InitClass fills those fields when it creates the columns, and
' InitVars fills them by column name after a clone or deserialization, so every path that produces
' a table must run one of the two before the fields are read. Rows come from NewRow, which calls
' NewRowFromBuilder to build the typed row class. The positional Add overloads copy values into
' ItemArray in column order, then Rows.Add applies the non-null, unique AverageIdentifier rule.
' The row-change and row-delete overrides pass base notifications on as typed events, and
' GetTypedTableSchema gives XML serialization a schema type, adding the DataSet schema to the
' caller's set only when no byte-identical copy is already there.
Partial Class TableCollection
    Inherits Global.System.Data.DataSet
    
    Partial Public Class StatisticsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Indexes into Rows and casts the result, so an index outside 0 to Rows.Count - 1 throws
        ''' as a plain DataRowCollection index would. The cast works because NewRowFromBuilder makes
        ''' every row of this table a StatisticsRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As StatisticsRow
            Get
                Return CType(Me.Rows(index),StatisticsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Adds a row the caller already built, normally one from NewStatisticsRow. The
        ''' AverageIdentifier rules from InitClass are checked here, so a missing or repeated
        ''' identifier makes Rows.Add throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddStatisticsRow(ByVal row As StatisticsRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row in one call. Values are assigned by position, so the parameter
        ''' order must match the order InitClass adds the columns: No goes to index 0, Select to 1,
        ''' and AverageIdentifier to 13.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddStatisticsRow( _
                    ByVal No As Long,  _
                    ByVal _Select As Boolean,  _
                    ByVal Measurement As String,  _
                    ByVal Band As String,  _
                    ByVal Direction As String,  _
                    ByVal Signal As String,  _
                    ByVal Length As Double,  _
                    ByVal MOSAverage As Double,  _
                    ByVal MOSMax As Double,  _
                    ByVal MOSMin As Double,  _
                    ByVal DelayAverage As Double,  _
                    ByVal DelayMax As Double,  _
                    ByVal DelayMin As Double,  _
                    ByVal AverageIdentifier As String,  _
                    ByVal SignalAverageIdentifier As String) As StatisticsRow
            Dim rowStatisticsRow As StatisticsRow = CType(Me.NewRow,StatisticsRow)
            ' The array order must follow the column order from InitClass; reordering either one
            ' silently puts values into the wrong columns, for example MOSMax into MOSMin.
            Dim columnValuesArray() As Object = New Object() {No, _Select, Measurement, Band, Direction, Signal, Length, MOSAverage, MOSMax, MOSMin, DelayAverage, DelayMax, DelayMin, AverageIdentifier, SignalAverageIdentifier}
            rowStatisticsRow.ItemArray = columnValuesArray
            ' This is where constraints are enforced. A second row with AverageIdentifier "A1"
            ' throws a ConstraintException, and a Nothing identifier fails the AllowDBNull rule,
            ' so no row is added in either case.
            Me.Rows.Add(rowStatisticsRow)
            Return rowStatisticsRow
        End Function
        
        ''' <summary>
        ''' Rows.Find searches the table's primary key. It works here because the constraint in
        ''' InitClass marks AverageIdentifier as the primary key. It returns Nothing when no row has
        ''' that identifier.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByAverageIdentifier(ByVal AverageIdentifier As String) As StatisticsRow
            Return CType(Me.Rows.Find(New Object() {AverageIdentifier}),StatisticsRow)
        End Function
        
        ''' <summary>
        ''' Enumerates Rows directly, so For Each over the table yields the typed row objects, as
        ''' Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base clone builds the clone's own column objects, so the clone's private column
        ''' fields are rebound by name in InitVars. Without that step, the typed column properties
        ''' would not point at the clone's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As StatisticsDataTable = CType(MyBase.Clone,StatisticsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class calls this when it needs a fresh table of the same type, as in Clone, so
        ''' the result keeps this typed class rather than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New StatisticsDataTable
        End Function
        
        ''' <summary>
        ''' Looks each column up by its name, so it depends on the names InitClass uses. Note that
        ''' the field column_Select maps to the column named "Select". A name that is absent leaves
        ''' its field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNo = MyBase.Columns("No")
            Me.column_Select = MyBase.Columns("Select")
            Me.columnMeasurement = MyBase.Columns("Measurement")
            Me.columnBand = MyBase.Columns("Band")
            Me.columnDirection = MyBase.Columns("Direction")
            Me.columnSignal = MyBase.Columns("Signal")
            Me.columnLength = MyBase.Columns("Length")
            Me.columnMOSAverage = MyBase.Columns("MOSAverage")
            Me.columnMOSMax = MyBase.Columns("MOSMax")
            Me.columnMOSMin = MyBase.Columns("MOSMin")
            Me.columnDelayAverage = MyBase.Columns("DelayAverage")
            Me.columnDelayMax = MyBase.Columns("DelayMax")
            Me.columnDelayMin = MyBase.Columns("DelayMin")
            Me.columnAverageIdentifier = MyBase.Columns("AverageIdentifier")
            Me.columnSignalAverageIdentifier = MyBase.Columns("SignalAverageIdentifier")
        End Sub
        
        ''' <summary>
        ''' Creates the columns in the order the positional Add overload relies on. All columns are
        ''' mapped as XML elements with no default expression.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNo = New Global.System.Data.DataColumn("No", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNo)
            Me.column_Select = New Global.System.Data.DataColumn("Select", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_Select)
            Me.columnMeasurement = New Global.System.Data.DataColumn("Measurement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeasurement)
            Me.columnBand = New Global.System.Data.DataColumn("Band", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBand)
            Me.columnDirection = New Global.System.Data.DataColumn("Direction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirection)
            Me.columnSignal = New Global.System.Data.DataColumn("Signal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSignal)
            Me.columnLength = New Global.System.Data.DataColumn("Length", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLength)
            Me.columnMOSAverage = New Global.System.Data.DataColumn("MOSAverage", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOSAverage)
            Me.columnMOSMax = New Global.System.Data.DataColumn("MOSMax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOSMax)
            Me.columnMOSMin = New Global.System.Data.DataColumn("MOSMin", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOSMin)
            Me.columnDelayAverage = New Global.System.Data.DataColumn("DelayAverage", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayAverage)
            Me.columnDelayMax = New Global.System.Data.DataColumn("DelayMax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayMax)
            Me.columnDelayMin = New Global.System.Data.DataColumn("DelayMin", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayMin)
            Me.columnAverageIdentifier = New Global.System.Data.DataColumn("AverageIdentifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageIdentifier)
            Me.columnSignalAverageIdentifier = New Global.System.Data.DataColumn("SignalAverageIdentifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSignalAverageIdentifier)
            ' The last argument True makes this unique constraint the primary key on
            ' AverageIdentifier, which is what FindByAverageIdentifier needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("TableCollectionKey1", New Global.System.Data.DataColumn() {Me.columnAverageIdentifier}, true))
            ' Together with the constraint above, every row must carry a distinct, non-null
            ' AverageIdentifier. A duplicate or a Nothing value is rejected when the row is added.
            Me.columnAverageIdentifier.AllowDBNull = false
            Me.columnAverageIdentifier.Unique = true
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row that already has this table's schema. The caller fills it
        ''' and then passes it to AddStatisticsRow; until then it is not in Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewStatisticsRow() As StatisticsRow
            Return CType(Me.NewRow,StatisticsRow)
        End Function
        
        ''' <summary>
        ''' The DataTable machinery calls this for every new row, which is why the casts to
        ''' StatisticsRow elsewhere in this class hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New StatisticsRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type the table holds, matching NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(StatisticsRow)
        End Function
        
        ''' <summary>
        ''' Runs the base handling first so the plain DataTable RowChanged subscribers see the
        ''' change before the typed event fires.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' StatisticsRowChangedEvent is the event's hidden backing delegate. The check skips
            ' building the event argument when nothing has subscribed.
            If (Not (Me.StatisticsRowChangedEvent) Is Nothing) Then
                RaiseEvent StatisticsRowChanged(Me, New StatisticsRowChangeEvent(CType(e.Row,StatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a change is committed, so a handler that throws can stop the change, as
        ''' with the base RowChanging event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.StatisticsRowChangingEvent) Is Nothing) Then
                RaiseEvent StatisticsRowChanging(Me, New StatisticsRowChangeEvent(CType(e.Row,StatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after a row is marked deleted. The typed event carries the same row and action as
        ''' the base notification.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.StatisticsRowDeletedEvent) Is Nothing) Then
                RaiseEvent StatisticsRowDeleted(Me, New StatisticsRowChangeEvent(CType(e.Row,StatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before deletion, passing the row while its values are still readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.StatisticsRowDeletingEvent) Is Nothing) Then
                RaiseEvent StatisticsRowDeleting(Me, New StatisticsRowChangeEvent(CType(e.Row,StatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely, unlike Delete, which leaves a
        ''' Deleted row for change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveStatisticsRow(ByVal row As StatisticsRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type for this table during serialization. The type allows any
        ''' content from the XML Schema namespace, followed by a required diffgram element, and
        ''' records the DataSet namespace and table type name as fixed attributes. As a side effect,
        ''' it also registers the DataSet schema in the set passed in.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A throwaway DataSet instance is created only to read its Namespace and its
            ' serializable schema.
            Dim ds As TableCollection = New TableCollection
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle represents an unbounded maxOccurs, so any
            ' number of schema elements may appear.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The diffgram element has a MinOccurs of 1 and no MaxOccurs setting, so exactly one
            ' is expected.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "StatisticsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' This schema is what gets compared against the set, and added to it if no match is
            ' found.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only a schema that shares the target namespace can be a duplicate. If none does,
            ' control goes straight to the Add below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The DataSet schema is written once into s1. Each candidate from the set is
                    ' then written into s2 so the two can be compared byte by byte.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Clearing s2 before each write stops bytes left over from a longer
                        ' earlier candidate from affecting the length test or the comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Different lengths mean the schemas differ, so the byte scan runs only
                        ' when the lengths match.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Advances through both streams while their bytes agree. For example,
                            ' with s1 = 1,2,3,4 and s2 = 1,2,9,4, the third pair differs and the
                            ' loop stops with s1.Position at 3, not 4, so this candidate is not a
                            ' match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 means every byte matched. The identical
                            ' schema is already in the set, so the method returns without adding a
                            ' second copy.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams whether the method returns early on a
                    ' match or falls through to the Add.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no schema in that namespace was byte-identical, or when the set had
            ' none at all.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DelayStatisticsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field is set by InitClass at construction or by InitVars after a clone or
        ''' deserialization. The typed column properties below simply return these fields.
        ''' </summary>
        Private columnNo As Global.System.Data.DataColumn
        
        Private column_Select As Global.System.Data.DataColumn
        
        Private columnDirection As Global.System.Data.DataColumn
        
        Private columnSignal As Global.System.Data.DataColumn
        
        Private columnLength As Global.System.Data.DataColumn
        
        Private columnSpeedFactor As Global.System.Data.DataColumn
        
        Private columnSubtractDelay As Global.System.Data.DataColumn
        
        Private columnStartTime As Global.System.Data.DataColumn
        
        Private columnEndTime As Global.System.Data.DataColumn
        
        Private columnDelayAverage As Global.System.Data.DataColumn
        
        Private columnDelayMax As Global.System.Data.DataColumn
        
        Private columnDelayMin As Global.System.Data.DataColumn
        
        Private columnSNMax As Global.System.Data.DataColumn
        
        Private columnSNMin As Global.System.Data.DataColumn
        
        Private columnAverageIdentifier As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Names the table "DelayStatistics" and builds its columns. Any table created with this
        ''' constructor therefore has the full column set and constraint before first use.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DelayStatistics"
            ' BeginInit and EndInit bracket the column and constraint setup done in InitClass, so
            ' initialization-time processing runs once the whole schema is in place.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from another table. It reads table.DataSet, so the source
        ''' table must belong to a DataSet. It adds no columns, so InitVars has nothing to bind
        ''' until columns are added by other means.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive is copied only when the source table overrides its DataSet's value.
            ' Otherwise it is left to follow whatever DataSet this table joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name. As above, only a table-specific locale is
            ' copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without condition.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores columns and rows from the serialized data. InitVars then
        ''' binds the private fields to the restored columns by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _SelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_Select
            End Get
        End Property
        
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
        Public ReadOnly Property DelayAverageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelayAverage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DelayMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelayMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DelayMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelayMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AverageIdentifierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAverageIdentifier
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the row count of Rows. Browsable(False) hides it from design-time property
        ''' grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given index, which holds because NewRowFromBuilder produces only
        ''' DelayStatisticsRow objects. An index out of range throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DelayStatisticsRow
            Get
                Return CType(Me.Rows(index),DelayStatisticsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These four events mirror the base RowChanging, RowChanged, RowDeleting and RowDeleted
        ''' events but pass typed rows; they are raised from the overrides further down.
        ''' </summary>
        Public Event DelayStatisticsRowChanging As DelayStatisticsRowChangeEventHandler
        
        Public Event DelayStatisticsRowChanged As DelayStatisticsRowChangeEventHandler
        
        Public Event DelayStatisticsRowDeleting As DelayStatisticsRowChangeEventHandler
        
        Public Event DelayStatisticsRowDeleted As DelayStatisticsRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a caller-built row, normally one from NewDelayStatisticsRow. The AverageIdentifier
        ''' non-null and unique rules are checked at this point.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDelayStatisticsRow(ByVal row As DelayStatisticsRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Unlike the Statistics table, Length and SpeedFactor are Long here and the two times are
        ''' Date values. Values are assigned by position: StartTime goes to index 7 and
        ''' AverageIdentifier to 14, so the order must follow InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDelayStatisticsRow( _
                    ByVal No As Long,  _
                    ByVal _Select As Boolean,  _
                    ByVal Direction As String,  _
                    ByVal Signal As String,  _
                    ByVal Length As Long,  _
                    ByVal SpeedFactor As Long,  _
                    ByVal SubtractDelay As Double,  _
                    ByVal StartTime As Date,  _
                    ByVal EndTime As Date,  _
                    ByVal DelayAverage As Double,  _
                    ByVal DelayMax As Double,  _
                    ByVal DelayMin As Double,  _
                    ByVal SNMax As Double,  _
                    ByVal SNMin As Double,  _
                    ByVal AverageIdentifier As String) As DelayStatisticsRow
            Dim rowDelayStatisticsRow As DelayStatisticsRow = CType(Me.NewRow,DelayStatisticsRow)
            ' The array order must match the column order from InitClass; swapping entries would
            ' put values into the wrong columns, or fail on a type conversion, for example a Date
            ' placed in a Double column.
            Dim columnValuesArray() As Object = New Object() {No, _Select, Direction, Signal, Length, SpeedFactor, SubtractDelay, StartTime, EndTime, DelayAverage, DelayMax, DelayMin, SNMax, SNMin, AverageIdentifier}
            rowDelayStatisticsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDelayStatisticsRow)
            Return rowDelayStatisticsRow
        End Function
        
        ''' <summary>
        ''' For Each over the table walks Rows and yields DelayStatisticsRow objects, as Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Rebinds the clone's private column fields to the clone's own columns by name, so its
        ''' typed column properties match its own column set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DelayStatisticsDataTable = CType(MyBase.Clone,DelayStatisticsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Used by the base class to create a fresh instance, for example during Clone, so the copy
        ''' stays a DelayStatisticsDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DelayStatisticsDataTable
        End Function
        
        ''' <summary>
        ''' Binds fields by column name, so these names must stay in step with InitClass. A column
        ''' name that is not present leaves its field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNo = MyBase.Columns("No")
            Me.column_Select = MyBase.Columns("Select")
            Me.columnDirection = MyBase.Columns("Direction")
            Me.columnSignal = MyBase.Columns("Signal")
            Me.columnLength = MyBase.Columns("Length")
            Me.columnSpeedFactor = MyBase.Columns("SpeedFactor")
            Me.columnSubtractDelay = MyBase.Columns("SubtractDelay")
            Me.columnStartTime = MyBase.Columns("StartTime")
            Me.columnEndTime = MyBase.Columns("EndTime")
            Me.columnDelayAverage = MyBase.Columns("DelayAverage")
            Me.columnDelayMax = MyBase.Columns("DelayMax")
            Me.columnDelayMin = MyBase.Columns("DelayMin")
            Me.columnSNMax = MyBase.Columns("SNMax")
            Me.columnSNMin = MyBase.Columns("SNMin")
            Me.columnAverageIdentifier = MyBase.Columns("AverageIdentifier")
        End Sub
        
        ''' <summary>
        ''' Creates the columns in the exact order the positional AddDelayStatisticsRow overload
        ''' assumes.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNo = New Global.System.Data.DataColumn("No", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNo)
            Me.column_Select = New Global.System.Data.DataColumn("Select", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_Select)
            Me.columnDirection = New Global.System.Data.DataColumn("Direction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirection)
            Me.columnSignal = New Global.System.Data.DataColumn("Signal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSignal)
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
            Me.columnDelayAverage = New Global.System.Data.DataColumn("DelayAverage", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayAverage)
            Me.columnDelayMax = New Global.System.Data.DataColumn("DelayMax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayMax)
            Me.columnDelayMin = New Global.System.Data.DataColumn("DelayMin", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayMin)
            Me.columnSNMax = New Global.System.Data.DataColumn("SNMax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSNMax)
            Me.columnSNMin = New Global.System.Data.DataColumn("SNMin", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSNMin)
            Me.columnAverageIdentifier = New Global.System.Data.DataColumn("AverageIdentifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageIdentifier)
            ' The final False makes this unique constraint on AverageIdentifier an ordinary one,
            ' not the primary key, which differs from the Statistics table. Identifiers must still
            ' be distinct.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DelayStatisticsKey", New Global.System.Data.DataColumn() {Me.columnAverageIdentifier}, false))
            ' A Nothing identifier is rejected when the row is added, as is a value already used
            ' by another row in this table.
            Me.columnAverageIdentifier.AllowDBNull = false
            Me.columnAverageIdentifier.Unique = true
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with this table's columns. It joins the table only after
        ''' AddDelayStatisticsRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDelayStatisticsRow() As DelayStatisticsRow
            Return CType(Me.NewRow,DelayStatisticsRow)
        End Function
        
        ''' <summary>
        ''' Called by the DataTable machinery for every new row, so each row in this table is a
        ''' DelayStatisticsRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DelayStatisticsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DelayStatisticsRow)
        End Function
        
        ''' <summary>
        ''' The base event fires first; the typed event is raised only when a handler is attached,
        ''' checked through the hidden DelayStatisticsRowChangedEvent field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DelayStatisticsRowChangedEvent) Is Nothing) Then
                RaiseEvent DelayStatisticsRowChanged(Me, New DelayStatisticsRowChangeEvent(CType(e.Row,DelayStatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the change is committed. A handler that throws can stop the change, as
        ''' with the base RowChanging event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DelayStatisticsRowChangingEvent) Is Nothing) Then
                RaiseEvent DelayStatisticsRowChanging(Me, New DelayStatisticsRowChangeEvent(CType(e.Row,DelayStatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after a row is marked deleted and passes on the same action the base notification
        ''' carried.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DelayStatisticsRowDeletedEvent) Is Nothing) Then
                RaiseEvent DelayStatisticsRowDeleted(Me, New DelayStatisticsRowChangeEvent(CType(e.Row,DelayStatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before deletion, while the row's current values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DelayStatisticsRowDeletingEvent) Is Nothing) Then
                RaiseEvent DelayStatisticsRowDeleting(Me, New DelayStatisticsRowChangeEvent(CType(e.Row,DelayStatisticsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the row out of Rows entirely instead of marking it Deleted, so no deleted row is
        ''' left for change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDelayStatisticsRow(ByVal row As DelayStatisticsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
