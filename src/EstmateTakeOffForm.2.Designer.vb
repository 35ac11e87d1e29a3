Partial Class EstmateTakeOffForm
	Inherits System.Windows.Forms.Form
	Public WithEvents EditSelect As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _space3_4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents EditInsert As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents EditDelete As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _space12_12 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUpdateCost As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUpdateResale As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuupdate As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnul1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnul2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuhello As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnusetrate As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnut1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnut2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnusetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEstReport2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEstSumt As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintASM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintSec As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuProposal As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ReportsProposalsEtc As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNewEst As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAss As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnusec As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTimeMat As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuupdatehelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnulaborratehlp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDataSource As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
