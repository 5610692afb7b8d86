' Declares the controls of the main window as fields of this partial form class: a data grid with
' its text columns, a group box of labels, text boxes and radio buttons, several buttons, a
' tooltip, and context menus with their menu items. Each field is Friend and WithEvents. Friend
' lets any code in the assembly reach the control. WithEvents lets handlers in any part of this
' partial class bind to the control's events with a Handles clause. Each field starts as Nothing,
' and its handlers run only after a control object has been assigned to it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Declarations "

    ''' <summary>
    ''' Reassigning a WithEvents field moves its Handles-bound handlers to the new object, so grid
    ''' handlers follow whatever grid this field currently holds.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two radio buttons act as a mutually exclusive pair only when they share the same
    ''' parent container.
    ''' </summary>
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component can supply hover text for many controls, so a single field serves
    ''' every control that registers text with it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A context menu only groups its items. Each item below has its own field, so its Click
    ''' handler binds directly by name without searching the menu's Items collection.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GoToMaualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToTheApplicationManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTIPMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTModuleUSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTModuleSSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTModuleU2SeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTModuleU41200VSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IGBTModuleU41700VSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrilanixIGBTSimulatorVer50ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declaring a strip here does not attach it to any control. It opens on right-click only for
    ''' controls whose ContextMenuStrip property refers to it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JapaneseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BinaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CsvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents ConvertTextToBinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A column field refers to a grid column only once that column has been added to
    ''' DataGridView1's Columns collection, because declaring the field does not add it.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn

#End Region

End Class
