' Declares part of Form1's field list: Friend WithEvents references to the Windows Forms controls
' of the main form, including DataGrid text columns, group boxes, labels, check boxes, numeric
' up-downs, radio buttons, buttons, a picture box and menu items. No code here creates or places
' the controls, so each field holds Nothing until an instance is assigned to it. Because the
' fields are WithEvents, any Form1 method can handle their events through a Handles clause, and
' assigning a new control to a field moves those handlers to it.
#Region " Namespaces "

Imports System.IO.Ports
Imports Microsoft.Win32

#End Region

#Region " Form1 Class "
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#Region " Form Controls "

#Region " Main Form "

    ''' <summary>
    ''' DataGridTextBoxColumn belongs to the older DataGrid control and shows nothing on its own; it
    ''' takes effect only once it is added to a table style's column collection.
    ''' </summary>
    Friend WithEvents DataGridTextBoxColumn80 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn81 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn82 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn83 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn84 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn85 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents MinLevelCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Friend scope lets any code in the same assembly read or change these controls, not only
    ''' Form1 itself.
    ''' </summary>
    Friend WithEvents MinLevelUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents PlayContRadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents PlaySingleRadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RetriesUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LengthUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents ShowCurvesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents DecoderCalEnterButton1 As System.Windows.Forms.Button
    Friend WithEvents MobileInCalEnterButton1 As System.Windows.Forms.Button
    Friend WithEvents EncoderCalEnterButton1 As System.Windows.Forms.Button
    Friend WithEvents MobileOutCalEnterButton1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents CrossCorrPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents MinSNUpDown As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' MenuItem is the classic menu type used with MainMenu or ContextMenu rather than
    ''' ToolStripMenuItem, and its Click event is raised when the user chooses the item.
    ''' </summary>
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents MOSCheckAllButton As System.Windows.Forms.Button
    Friend WithEvents MOSCheckSelectedButton As System.Windows.Forms.Button
    Friend WithEvents MOSCheckMarkedButton As System.Windows.Forms.Button
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents DelayCheckMarkedButton As System.Windows.Forms.Button
    Friend WithEvents DelayCheckSelectedButton As System.Windows.Forms.Button
    Friend WithEvents DelayCheckAllButtonButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Like the earlier columns, these three appear in a grid only after being added to a
    ''' DataGridTableStyle whose MappingName matches the bound table.
    ''' </summary>
    Friend WithEvents DataGridTextBoxColumn86 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn87 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn88 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
#End Region

#End Region

#End Region

End Class
#End Region
