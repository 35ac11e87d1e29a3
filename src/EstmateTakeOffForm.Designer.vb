Partial Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#Region "Windows Form Designer generated code "
    Public WithEvents EditCustomerButton As System.Windows.Forms.Button
    Public WithEvents JobId As System.Windows.Forms.TextBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents CustomerName As System.Windows.Forms.ComboBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents txtDate As System.Windows.Forms.TextBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents NewCustomerButton As System.Windows.Forms.Button
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents MaterialsSelectionButton As System.Windows.Forms.Button
    Public WithEvents TotalMaterials As System.Windows.Forms.TextBox
    Public WithEvents TotalLabor As System.Windows.Forms.TextBox
    Public WithEvents TotalTax As System.Windows.Forms.TextBox
    Public WithEvents txtTotal As System.Windows.Forms.TextBox
    Public WithEvents CellEditor As System.Windows.Forms.TextBox
    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents FlexgridFrame As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TakeOffWindow As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents space_Renamed As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents space12 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents space3 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents seperator112 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents LoadDataSource As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents spacee As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCustEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents space224 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuNewAssembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEDditAssembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents space402 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuInsertassembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _space_2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAddSec As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents spacer456 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents Exit_Renamed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents firstspace As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents editspace As System.Windows.Forms.ToolStripSeparator
    Public WithEvents EditCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EditPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents space1 As System.Windows.Forms.ToolStripSeparator
#End Region
End Class
