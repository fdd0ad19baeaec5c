Partial Class frmSpread
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditGoTo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInsertRow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInsertColumn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFormatAlignment As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFormatFont As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFormatNumber As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFormatBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFormatColumns As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFormatRowHeight As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataGetData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataFit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataBar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDataSelect As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataMove As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDataSort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataParse As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSheetInsert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSheetDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSheetRename As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSheet As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWindowHome As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWindowData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWindowPGPlot As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWindowFit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSpreadHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpOnHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
