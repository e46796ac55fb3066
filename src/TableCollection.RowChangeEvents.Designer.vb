Option Strict Off
Option Explicit On

Partial Public Class TableCollection
    
    Public Delegate Sub SignalRowChangeEventHandler(ByVal sender As Object, ByVal e As SignalRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SignalRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SignalRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As SignalRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As SignalRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub ResultRowChangeEventHandler(ByVal sender As Object, ByVal e As ResultRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ResultRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ResultRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ResultRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ResultRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub StatisticsRowChangeEventHandler(ByVal sender As Object, ByVal e As StatisticsRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class StatisticsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As StatisticsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As StatisticsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As StatisticsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub DelayResultRowChangeEventHandler(ByVal sender As Object, ByVal e As DelayResultRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class DelayResultRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DelayResultRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As DelayResultRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As DelayResultRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub DelayStatisticsRowChangeEventHandler(ByVal sender As Object, ByVal e As DelayStatisticsRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class DelayStatisticsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DelayStatisticsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As DelayStatisticsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As DelayStatisticsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub MOSCheckRowChangeEventHandler(ByVal sender As Object, ByVal e As MOSCheckRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MOSCheckRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As MOSCheckRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As MOSCheckRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As MOSCheckRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub DelayCheckRowChangeEventHandler(ByVal sender As Object, ByVal e As DelayCheckRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class DelayCheckRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DelayCheckRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As DelayCheckRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As DelayCheckRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
