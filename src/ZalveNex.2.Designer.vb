Partial Class ZalveNex
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents mnuNewEst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuExEst_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAssemblyHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSecHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUpDateHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnulabrate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _AboutControl_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _HelpControl_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region 
End Class
