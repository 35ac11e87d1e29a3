Partial Class AsemblyEditForm
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private components As System.ComponentModel.IContainer
	Friend WithEvents TotalTax As System.Windows.Forms.TextBox
	Friend WithEvents TotalMaterials As System.Windows.Forms.TextBox
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtTotal As System.Windows.Forms.TextBox
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
	Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents MaterialsSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuloadds As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuspacew As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents EditExit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents EditCut As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Public WithEvents EditCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents EditPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents spacer As System.Windows.Forms.ToolStripSeparator
	Public WithEvents EditSelect As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents spacer1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents EditInsert As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents EditDelete As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUpdateCost As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUpdateResale As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnul1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnul2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuhello As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnusetrate As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnusetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAssemblyReport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuass As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
