Imports Microsoft.VisualBasic.Compatibility
Partial Class TreeView2form
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Public WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Public WithEvents lblFieldLabel As VB6.LabelArray
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_0 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_14 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_15 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_16 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_17 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_18 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_19 As System.Windows.Forms.Label
    Public WithEvents _txtSectionName_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMfr_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtCatalogno_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtDescription_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtUnit_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMatcost_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtLabrate_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTax_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtmarkup_1 As System.Windows.Forms.TextBox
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
