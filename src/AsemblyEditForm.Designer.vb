Partial Class AsemblyEditForm
	Inherits System.Windows.Forms.Form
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
