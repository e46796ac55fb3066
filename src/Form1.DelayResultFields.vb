' Declares part of the Form1 window class: the control and component fields for two regions of its
' interface. One region holds buttons, a DataGrid with table styles and columns, a spinner, text
' boxes, labels and a context menu with its items. The other holds a check box, a button, a folder
' text box and more table styles and grid columns. Every field is Friend WithEvents, so methods
' anywhere in Form1 can bind to these objects' events with Handles clauses. Nothing here creates
' the objects, so each field stays Nothing until some other code assigns it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Delay Simulation "

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new Button to one moves its Handles-based
    ''' Click subscriptions to the new object, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents DelayReportSelectedButton As System.Windows.Forms.Button
    Friend WithEvents DelayClearAllButton As System.Windows.Forms.Button
    Friend WithEvents DelayClearSelectedButton As System.Windows.Forms.Button
    Friend WithEvents DelayClearMarkedButton8 As System.Windows.Forms.Button
    ''' <summary>
    ''' The DataGrid shows a bound source using the DataGridTableStyle in its TableStyles whose
    ''' MappingName matches the source table. If no style matches, it falls back to default columns.
    ''' </summary>
    Friend WithEvents DelayResultDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, so code reading it must
    ''' convert before mixing it with Double or Integer arithmetic.
    ''' </summary>
    Friend WithEvents SpeedFactorUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, so any numeric value typed here has to be parsed, and that
    ''' parse can fail on arbitrary user input.
    ''' </summary>
    Friend WithEvents ResolutionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SNTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each table style applies only while it sits in a grid's TableStyles and its MappingName
    ''' equals the bound table's name.
    ''' </summary>
    Friend WithEvents DataGridTableStyle4 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' Text-box columns bind to a source column through their MappingName. Display order follows
    ''' the order they are added to a style's GridColumnStyles, not the order of these fields.
    ''' </summary>
    Friend WithEvents DataGridTextBoxColumn30 As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' A DataGridBoolColumn draws a check box. With AllowNull set, it also shows a third,
    ''' indeterminate state for DBNull.
    ''' </summary>
    Friend WithEvents DataGridBoolColumn3 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents DataGridTextBoxColumn31 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn32 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn35 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn36 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn37 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn38 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn39 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn40 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn41 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn42 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn43 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn33 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn34 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn44 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn45 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn46 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn47 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn48 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn49 As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' A ContextMenu appears on right-click of any control whose ContextMenu property refers to it,
    ''' and the same menu object can be shared by several controls.
    ''' </summary>
    Friend WithEvents DelayResultsContextMenu As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Handlers bound to these items through Handles run on the UI thread when an item is chosen,
    ''' so a long task there freezes the form until it returns.
    ''' </summary>
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem


#End Region

#Region " Calculation Curves "

    ''' <summary>
    ''' CheckedChanged fires on every change of Checked, whether it comes from the user or from
    ''' code, so handlers can run during programmatic setup too.
    ''' </summary>
    Friend WithEvents StoreCurvesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CurvesBrowseButton1 As System.Windows.Forms.Button
    ''' <summary>
    ''' The folder path here is plain text with no validation of its own, so code using it must cope
    ''' with a path that does not exist.
    ''' </summary>
    Friend WithEvents CurvesFolderTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These styles follow the same MappingName matching as the first group, so two styles in one
    ''' grid's TableStyles cannot share a MappingName.
    ''' </summary>
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTableStyle5 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn50 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridBoolColumn4 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents DataGridTextBoxColumn51 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn52 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn53 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn54 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn55 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn56 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn57 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn58 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn64 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn65 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn66 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn67 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn68 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn69 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn70 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn71 As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' Like the other bool columns, this shows a check box and can expose DBNull as an
    ''' indeterminate state when AllowNull is set.
    ''' </summary>
    Friend WithEvents DataGridBoolColumn7 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents DataGridTextBoxColumn72 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn73 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn74 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn75 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn76 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn77 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn78 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn79 As System.Windows.Forms.DataGridTextBoxColumn

#End Region

End Class
