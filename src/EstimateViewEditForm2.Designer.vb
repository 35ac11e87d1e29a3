Partial Class EstimateViewEditForm2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#Region "Windows Form Designer generated code "
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents AddSecButton As System.Windows.Forms.Button
    Public WithEvents AssemblyCombo As System.Windows.Forms.ComboBox
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents AssemblyButton As System.Windows.Forms.Button
    Public WithEvents JobName As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents _Frame4_0 As System.Windows.Forms.GroupBox
    Public WithEvents CustomerName As System.Windows.Forms.ComboBox
    Public WithEvents _Frame5_0 As System.Windows.Forms.GroupBox
    Public WithEvents _MainMainFrame_0 As System.Windows.Forms.GroupBox
    Public WithEvents MaterialsSelectionButton As System.Windows.Forms.Button
    Public WithEvents TotalMaterials As System.Windows.Forms.TextBox
    Public WithEvents TotalLabor As System.Windows.Forms.TextBox
    Public WithEvents TotalTax As System.Windows.Forms.TextBox
    Public WithEvents txtTotal As System.Windows.Forms.TextBox
    Public WithEvents CellEditor As System.Windows.Forms.TextBox
    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents FlexGridFrame As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents EstimateViewEditFormFrame As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame4 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame5 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents MainMainFrame As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Space4 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents space3 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents spacef1 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents spacef2 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents LoadDataSource As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _spacef1_1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuNassembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEAssembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Space402 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuInsertAssembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _spacef2_2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAddSec As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents spac555 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCustEdit As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
