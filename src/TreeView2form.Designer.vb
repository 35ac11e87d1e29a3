Imports Microsoft.VisualBasic.Compatibility
Partial Class TreeView2form
    Inherits System.Windows.Forms.Form

    Public WithEvents txtMfr As VB6.TextBoxArray
    Public WithEvents txtSectionName As VB6.TextBoxArray
    Public WithEvents txtTax As VB6.TextBoxArray
    Public WithEvents txtUnit As VB6.TextBoxArray
    Public WithEvents txtmarkup As VB6.TextBoxArray
    Public WithEvents mnuLoadDS As System.Windows.Forms.MenuItem
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents mnuFile As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddSection As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddSubSection As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddItem As System.Windows.Forms.MenuItem
    Public WithEvents space1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddSpace As System.Windows.Forms.MenuItem
    Public WithEvents space2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuDeleteHighlight As System.Windows.Forms.MenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Public WithEvents mnuSmallFnt As System.Windows.Forms.MenuItem
    Public WithEvents mnuMediumFnts As System.Windows.Forms.MenuItem
    Public WithEvents mnuLargeFnt As System.Windows.Forms.MenuItem
    Public WithEvents mnuView As System.Windows.Forms.MenuItem
    Public WithEvents mnuMarkup As System.Windows.Forms.MenuItem
    Public WithEvents mnuMatPricing As System.Windows.Forms.MenuItem
    Public WithEvents mnutaxrevision As System.Windows.Forms.MenuItem
    Public WithEvents mnuGroupRevisions As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
End Class
