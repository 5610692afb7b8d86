Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BringToTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryCurveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PointReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FocusOnThisCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClearCoordinateDisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotFullRangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyDataToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
