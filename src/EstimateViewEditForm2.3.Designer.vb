Partial Class EstimateViewEditForm2
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstimateViewEditForm2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.AdditionalJobDescription = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.JobDescription = New System.Windows.Forms.TextBox
        Me.JobName = New System.Windows.Forms.TextBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.MaterialsSelectionButton = New System.Windows.Forms.Button
        Me.TotalMaterials = New System.Windows.Forms.TextBox
        Me.TotalTax = New System.Windows.Forms.TextBox
        Me.AssemblyCombo = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CustomerName = New System.Windows.Forms.ComboBox
        Me.EstimateViewEditFormFrame = New System.Windows.Forms.GroupBox
        Me.JobId = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.HScroll1 = New System.Windows.Forms.HScrollBar
        Me.AddSecButton = New System.Windows.Forms.Button
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me.AssemblyButton = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me._MainMainFrame_0 = New System.Windows.Forms.GroupBox
        Me._Frame4_0 = New System.Windows.Forms.GroupBox
        Me._Frame5_0 = New System.Windows.Forms.GroupBox
        Me.TotalLabor = New System.Windows.Forms.TextBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.FlexGridFrame = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.CellEditor = New System.Windows.Forms.TextBox
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame4 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame5 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.MainMainFrame = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Space4 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.space3 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.spacef1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.spacef2 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menufile = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadDataSource = New System.Windows.Forms.ToolStripMenuItem
        Me._spacef1_1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.Space402 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuInsertAssembly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddSec = New System.Windows.Forms.ToolStripMenuItem
        Me._spacef2_2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNassembly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEAssembly = New System.Windows.Forms.ToolStripMenuItem
        Me.spac555 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCustEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ooiuhjn = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.PocketPCPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.Exit_Renamed = New System.Windows.Forms.ToolStripMenuItem
        Me.menuedit = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.EditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me._space3_1 = New System.Windows.Forms.ToolStripSeparator
        Me.EditSelect = New System.Windows.Forms.ToolStripMenuItem
        Me._Space4_4 = New System.Windows.Forms.ToolStripSeparator
        Me.EditInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.EditDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpDatemnu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpDateCost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpDateResale = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhello = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetRate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuES2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Form1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEstSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintASM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrintSec = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuProposal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuviewedit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuass = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusec = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTimeMat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuundateprice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnulaborratehlp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudatasources = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusmallfnts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnumediumfnts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLargefnts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuestreturn = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Frame7.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.EstimateViewEditFormFrame.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._MainMainFrame_0.SuspendLayout()
        Me._Frame4_0.SuspendLayout()
        Me._Frame5_0.SuspendLayout()
        Me.FlexGridFrame.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainMainFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Space4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.space3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spacef1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spacef2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Frame7.Controls.Add(Me.AdditionalJobDescription)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(512, 24)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(281, 113)
        Me.Frame7.TabIndex = 29
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Additional  Job Description"
        Me.ToolTip1.SetToolTip(Me.Frame7, "Job Description")
        Me.Frame7.Visible = False
        '
        'AdditionalJobDescription
        '
        Me.AdditionalJobDescription.AcceptsReturn = True
        Me.AdditionalJobDescription.BackColor = System.Drawing.SystemColors.Window
        Me.AdditionalJobDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AdditionalJobDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdditionalJobDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AdditionalJobDescription.Location = New System.Drawing.Point(8, 16)
        Me.AdditionalJobDescription.MaxLength = 255
        Me.AdditionalJobDescription.Multiline = True
        Me.AdditionalJobDescription.Name = "AdditionalJobDescription"
        Me.AdditionalJobDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AdditionalJobDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AdditionalJobDescription.Size = New System.Drawing.Size(265, 89)
        Me.AdditionalJobDescription.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.AdditionalJobDescription, "`Crtl & Enter'   For New  Line")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Frame1.Controls.Add(Me.JobDescription)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(512, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(281, 113)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Job Description"
        Me.ToolTip1.SetToolTip(Me.Frame1, "Job Description")
        '
        'JobDescription
        '
        Me.JobDescription.AcceptsReturn = True
        Me.JobDescription.BackColor = System.Drawing.SystemColors.Window
        Me.JobDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JobDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.JobDescription.Location = New System.Drawing.Point(8, 16)
        Me.JobDescription.MaxLength = 255
        Me.JobDescription.Multiline = True
        Me.JobDescription.Name = "JobDescription"
        Me.JobDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.JobDescription.Size = New System.Drawing.Size(265, 89)
        Me.JobDescription.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.JobDescription, "`Crtl & Enter'   For New  Line")
        '
        'JobName
        '
        Me.JobName.AcceptsReturn = True
        Me.JobName.BackColor = System.Drawing.SystemColors.Window
        Me.JobName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JobName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.JobName.Location = New System.Drawing.Point(12, 16)
        Me.JobName.MaxLength = 255
        Me.JobName.Multiline = True
        Me.JobName.Name = "JobName"
        Me.JobName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.JobName.Size = New System.Drawing.Size(201, 89)
        Me.JobName.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.JobName, "`Crtl & Enter'   For New  Line")
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Location = New System.Drawing.Point(8, 16)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(225, 82)
        Me.List1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.List1, "Click to Select")
        '
        'MaterialsSelectionButton
        '
        Me.MaterialsSelectionButton.BackColor = System.Drawing.SystemColors.Control
        Me.MaterialsSelectionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaterialsSelectionButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaterialsSelectionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaterialsSelectionButton.Location = New System.Drawing.Point(304, 160)
        Me.MaterialsSelectionButton.Name = "MaterialsSelectionButton"
        Me.MaterialsSelectionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaterialsSelectionButton.Size = New System.Drawing.Size(137, 25)
        Me.MaterialsSelectionButton.TabIndex = 4
        Me.MaterialsSelectionButton.Text = "Materials Selection"
        Me.ToolTip1.SetToolTip(Me.MaterialsSelectionButton, "Materials Selectton")
        Me.MaterialsSelectionButton.UseVisualStyleBackColor = False
        '
        'TotalMaterials
        '
        Me.TotalMaterials.AcceptsReturn = True
        Me.TotalMaterials.BackColor = System.Drawing.SystemColors.Window
        Me.TotalMaterials.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalMaterials.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalMaterials.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalMaterials.Location = New System.Drawing.Point(240, 464)
        Me.TotalMaterials.MaxLength = 0
        Me.TotalMaterials.Name = "TotalMaterials"
        Me.TotalMaterials.ReadOnly = True
        Me.TotalMaterials.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalMaterials.Size = New System.Drawing.Size(113, 20)
        Me.TotalMaterials.TabIndex = 4
        Me.TotalMaterials.TabStop = False
        Me.TotalMaterials.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalMaterials, "Materials Total")
        '
        'TotalTax
        '
        Me.TotalTax.AcceptsReturn = True
        Me.TotalTax.BackColor = System.Drawing.SystemColors.Window
        Me.TotalTax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalTax.Location = New System.Drawing.Point(536, 464)
        Me.TotalTax.MaxLength = 0
        Me.TotalTax.Name = "TotalTax"
        Me.TotalTax.ReadOnly = True
        Me.TotalTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalTax.Size = New System.Drawing.Size(97, 20)
        Me.TotalTax.TabIndex = 2
        Me.TotalTax.TabStop = False
        Me.TotalTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalTax, "Tax Totals")
        '
        'AssemblyCombo
        '
        Me.AssemblyCombo.BackColor = System.Drawing.SystemColors.Window
        Me.AssemblyCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.AssemblyCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AssemblyCombo.Location = New System.Drawing.Point(8, 19)
        Me.AssemblyCombo.Name = "AssemblyCombo"
        Me.AssemblyCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyCombo.Size = New System.Drawing.Size(281, 22)
        Me.AssemblyCombo.TabIndex = 22
        Me.AssemblyCombo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.AssemblyCombo, "Return/Enter To Select")
        Me.AssemblyCombo.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(192, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 17)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Status:"
        Me.ToolTip1.SetToolTip(Me.Label8, "Return/Enter To Select")
        '
        'CustomerName
        '
        Me.CustomerName.BackColor = System.Drawing.SystemColors.Window
        Me.CustomerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.CustomerName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomerName.Location = New System.Drawing.Point(8, 16)
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomerName.Size = New System.Drawing.Size(233, 22)
        Me.CustomerName.TabIndex = 19
        Me.CustomerName.TabStop = False
        Me.CustomerName.Text = "Combo1"
        '
        'EstimateViewEditFormFrame
        '
        Me.EstimateViewEditFormFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.EstimateViewEditFormFrame.Controls.Add(Me.JobId)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Frame6)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Frame7)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Frame1)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.HScroll1)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.AddSecButton)
        Me.EstimateViewEditFormFrame.Controls.Add(Me._Frame2_0)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.AssemblyButton)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Frame3)
        Me.EstimateViewEditFormFrame.Controls.Add(Me._MainMainFrame_0)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.MaterialsSelectionButton)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.TotalMaterials)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.TotalLabor)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.TotalTax)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.txtTotal)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.FlexGridFrame)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label8)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label6)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label5)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label7)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label1)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label2)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label3)
        Me.EstimateViewEditFormFrame.Controls.Add(Me.Label4)
        Me.EstimateViewEditFormFrame.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EstimateViewEditFormFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstimateViewEditFormFrame.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EstimateViewEditFormFrame.Location = New System.Drawing.Point(0, 22)
        Me.EstimateViewEditFormFrame.Name = "EstimateViewEditFormFrame"
        Me.EstimateViewEditFormFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EstimateViewEditFormFrame.Size = New System.Drawing.Size(799, 529)
        Me.EstimateViewEditFormFrame.TabIndex = 0
        Me.EstimateViewEditFormFrame.TabStop = False
        Me.EstimateViewEditFormFrame.Text = "/* x"
        '
        'JobId
        '
        Me.JobId.AcceptsReturn = True
        Me.JobId.BackColor = System.Drawing.SystemColors.Window
        Me.JobId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JobId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.JobId.Location = New System.Drawing.Point(304, 144)
        Me.JobId.MaxLength = 0
        Me.JobId.Name = "JobId"
        Me.JobId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobId.Size = New System.Drawing.Size(17, 20)
        Me.JobId.TabIndex = 32
        Me.JobId.TabStop = False
        Me.JobId.Visible = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.ProgressBar1)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.Color.Black
        Me.Frame6.Location = New System.Drawing.Point(456, 140)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(329, 57)
        Me.Frame6.TabIndex = 24
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Loading........"
        Me.Frame6.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 24)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(313, 25)
        Me.ProgressBar1.TabIndex = 25
        '
        'HScroll1
        '
        Me.HScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll1.LargeChange = 1
        Me.HScroll1.Location = New System.Drawing.Point(536, 8)
        Me.HScroll1.Maximum = 32767
        Me.HScroll1.Name = "HScroll1"
        Me.HScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll1.Size = New System.Drawing.Size(25, 10)
        Me.HScroll1.TabIndex = 26
        Me.HScroll1.TabStop = True
        '
        'AddSecButton
        '
        Me.AddSecButton.BackColor = System.Drawing.SystemColors.Control
        Me.AddSecButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddSecButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSecButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddSecButton.Location = New System.Drawing.Point(616, 160)
        Me.AddSecButton.Name = "AddSecButton"
        Me.AddSecButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddSecButton.Size = New System.Drawing.Size(137, 25)
        Me.AddSecButton.TabIndex = 6
        Me.AddSecButton.Text = "Add Section"
        Me.AddSecButton.UseVisualStyleBackColor = False
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._Frame2_0.Controls.Add(Me.AssemblyCombo)
        Me._Frame2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_0, CType(0, Short))
        Me._Frame2_0.Location = New System.Drawing.Point(464, 144)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(297, 49)
        Me._Frame2_0.TabIndex = 21
        Me._Frame2_0.TabStop = False
        Me._Frame2_0.Text = "Assembly Name"
        '
        'AssemblyButton
        '
        Me.AssemblyButton.BackColor = System.Drawing.SystemColors.Control
        Me.AssemblyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AssemblyButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AssemblyButton.Location = New System.Drawing.Point(464, 160)
        Me.AssemblyButton.Name = "AssemblyButton"
        Me.AssemblyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyButton.Size = New System.Drawing.Size(137, 25)
        Me.AssemblyButton.TabIndex = 5
        Me.AssemblyButton.Text = "Insert Assembly"
        Me.AssemblyButton.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Frame3.Controls.Add(Me.CheckBox1)
        Me.Frame3.Controls.Add(Me.JobName)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(280, 24)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(225, 113)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Job Name - Location"
        '
        '_MainMainFrame_0
        '
        Me._MainMainFrame_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._MainMainFrame_0.Controls.Add(Me._Frame4_0)
        Me._MainMainFrame_0.Controls.Add(Me._Frame5_0)
        Me._MainMainFrame_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._MainMainFrame_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MainMainFrame.SetIndex(Me._MainMainFrame_0, CType(0, Short))
        Me._MainMainFrame_0.Location = New System.Drawing.Point(8, 16)
        Me._MainMainFrame_0.Name = "_MainMainFrame_0"
        Me._MainMainFrame_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._MainMainFrame_0.Size = New System.Drawing.Size(265, 177)
        Me._MainMainFrame_0.TabIndex = 6
        Me._MainMainFrame_0.TabStop = False
        '
        '_Frame4_0
        '
        Me._Frame4_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._Frame4_0.Controls.Add(Me.List1)
        Me._Frame4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.SetIndex(Me._Frame4_0, CType(0, Short))
        Me._Frame4_0.Location = New System.Drawing.Point(8, 56)
        Me._Frame4_0.Name = "_Frame4_0"
        Me._Frame4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_0.Size = New System.Drawing.Size(241, 113)
        Me._Frame4_0.TabIndex = 8
        Me._Frame4_0.TabStop = False
        Me._Frame4_0.Text = "JobIdNumber                  Date"
        '
        '_Frame5_0
        '
        Me._Frame5_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._Frame5_0.Controls.Add(Me.CustomerName)
        Me._Frame5_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_0, CType(0, Short))
        Me._Frame5_0.Location = New System.Drawing.Point(8, 16)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_0.Size = New System.Drawing.Size(249, 41)
        Me._Frame5_0.TabIndex = 7
        Me._Frame5_0.TabStop = False
        Me._Frame5_0.Text = "Customer Name"
        '
        'TotalLabor
        '
        Me.TotalLabor.AcceptsReturn = True
        Me.TotalLabor.BackColor = System.Drawing.SystemColors.Window
        Me.TotalLabor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalLabor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalLabor.Location = New System.Drawing.Point(392, 464)
        Me.TotalLabor.MaxLength = 0
        Me.TotalLabor.Name = "TotalLabor"
        Me.TotalLabor.ReadOnly = True
        Me.TotalLabor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalLabor.Size = New System.Drawing.Size(97, 20)
        Me.TotalLabor.TabIndex = 3
        Me.TotalLabor.TabStop = False
        Me.TotalLabor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotal
        '
        Me.txtTotal.AcceptsReturn = True
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal.Location = New System.Drawing.Point(672, 464)
        Me.txtTotal.MaxLength = 0
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal.Size = New System.Drawing.Size(105, 20)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TabStop = False
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FlexGridFrame
        '
        Me.FlexGridFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.FlexGridFrame.ContextMenuStrip = Me.ContextMenuStrip2
        Me.FlexGridFrame.Controls.Add(Me.CellEditor)
        Me.FlexGridFrame.Controls.Add(Me.MSHFlexGrid2)
        Me.FlexGridFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlexGridFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlexGridFrame.Location = New System.Drawing.Point(8, 208)
        Me.FlexGridFrame.Name = "FlexGridFrame"
        Me.FlexGridFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlexGridFrame.Size = New System.Drawing.Size(787, 249)
        Me.FlexGridFrame.TabIndex = 16
        Me.FlexGridFrame.TabStop = False
        Me.FlexGridFrame.Text = "FlexGridFrame"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripSeparator6, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripSeparator10, Me.ToolStripMenuItem24, Me.ToolStripSeparator11, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(144, 176)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem8.Text = "&Material Selection"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(140, 6)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem21.Text = "Cut &Row"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem22.Text = "&Copy Row"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem23.Text = "&Paste Row"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(140, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem24.Text = "&Select All"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(140, 6)
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem25.Text = "&Insert Row"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem26.Text = "&Delete Row(s)"
        '
        'CellEditor
        '
        Me.CellEditor.AcceptsReturn = True
        Me.CellEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CellEditor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CellEditor.ContextMenuStrip = Me.ContextMenuStrip2
        Me.CellEditor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CellEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellEditor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CellEditor.Location = New System.Drawing.Point(400, 8)
        Me.CellEditor.MaxLength = 0
        Me.CellEditor.Name = "CellEditor"
        Me.CellEditor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CellEditor.Size = New System.Drawing.Size(89, 13)
        Me.CellEditor.TabIndex = 18
        Me.CellEditor.TabStop = False
        Me.CellEditor.Text = "CellEditor"
        Me.CellEditor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CellEditor.Visible = False
        '
        'MSHFlexGrid2
        '
        Me.MSHFlexGrid2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.MSHFlexGrid2.DataSource = Nothing
        Me.MSHFlexGrid2.Location = New System.Drawing.Point(4, 16)
        Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
        Me.MSHFlexGrid2.OcxState = CType(resources.GetObject("MSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid2.Size = New System.Drawing.Size(780, 225)
        Me.MSHFlexGrid2.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(129, 17)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Hrly Rate"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Labor:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(760, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(28, 11)
        Me.Label7.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(240, 488)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Total Materials"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(393, 487)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(94, 28)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Total Labor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(536, 488)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Total Tax"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(672, 488)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "TOTAL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menufile, Me.menuedit, Me.mnuUpDatemnu, Me.mnusetup, Me.mnuReports, Me.mnuhelp, Me.mnuview, Me.mnuest})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu1.Size = New System.Drawing.Size(792, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'menufile
        '
        Me.menufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadDataSource, Me._spacef1_1, Me.ToolStripMenuItem16, Me.Space402, Me.mnuInsertAssembly, Me.mnuAddSec, Me._spacef2_2, Me.ToolStripSeparator14, Me.mnuNassembly, Me.mnuEAssembly, Me.spac555, Me.ToolStripSeparator13, Me.mnuCustEdit, Me.ooiuhjn, Me.ToolStripSeparator15, Me.ToolStripMenuItem9, Me.ToolStripSeparator7, Me.ToolStripMenuItem10, Me.ToolStripSeparator8, Me.ToolStripSeparator16, Me.PocketPCPCToolStripMenuItem, Me.ToolStripMenuItem15, Me.ToolStripSeparator17, Me.Exit_Renamed})
        Me.menufile.Name = "menufile"
        Me.menufile.Size = New System.Drawing.Size(37, 20)
        Me.menufile.Text = "&File"
        '
        'LoadDataSource
        '
        Me.LoadDataSource.Name = "LoadDataSource"
        Me.LoadDataSource.Size = New System.Drawing.Size(190, 22)
        Me.LoadDataSource.Text = "&Load New DataSource"
        '
        '_spacef1_1
        '
        Me._spacef1_1.Name = "_spacef1_1"
        Me._spacef1_1.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem16.Text = "Enter &New Estimate"
        '
        'Space402
        '
        Me.Space402.Name = "Space402"
        Me.Space402.Size = New System.Drawing.Size(187, 6)
        '
        'mnuInsertAssembly
        '
        Me.mnuInsertAssembly.Name = "mnuInsertAssembly"
        Me.mnuInsertAssembly.Size = New System.Drawing.Size(190, 22)
        Me.mnuInsertAssembly.Text = "&Insert Assembly"
        '
        'mnuAddSec
        '
        Me.mnuAddSec.Name = "mnuAddSec"
        Me.mnuAddSec.Size = New System.Drawing.Size(190, 22)
        Me.mnuAddSec.Text = "&Add Section"
        '
        '_spacef2_2
        '
        Me._spacef2_2.Name = "_spacef2_2"
        Me._spacef2_2.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(187, 6)
        '
        'mnuNassembly
        '
        Me.mnuNassembly.Name = "mnuNassembly"
        Me.mnuNassembly.Size = New System.Drawing.Size(190, 22)
        Me.mnuNassembly.Text = "New A&ssembly"
        '
        'mnuEAssembly
        '
        Me.mnuEAssembly.Name = "mnuEAssembly"
        Me.mnuEAssembly.Size = New System.Drawing.Size(190, 22)
        Me.mnuEAssembly.Text = "&Edit  Assembly"
        '
        'spac555
        '
        Me.spac555.Name = "spac555"
        Me.spac555.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(187, 6)
        '
        'mnuCustEdit
        '
        Me.mnuCustEdit.Name = "mnuCustEdit"
        Me.mnuCustEdit.Size = New System.Drawing.Size(190, 22)
        Me.mnuCustEdit.Text = "Edit &Customer Info"
        '
        'ooiuhjn
        '
        Me.ooiuhjn.Name = "ooiuhjn"
        Me.ooiuhjn.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem9.Text = "C&opy Estimate"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem10.Text = "&Delete Estimate"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(187, 6)
        '
        'PocketPCPCToolStripMenuItem
        '
        Me.PocketPCPCToolStripMenuItem.Name = "PocketPCPCToolStripMenuItem"
        Me.PocketPCPCToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.PocketPCPCToolStripMenuItem.Text = "I&mport Estimate"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem15.Text = "E&xport Estimate"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(187, 6)
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.Size = New System.Drawing.Size(190, 22)
        Me.Exit_Renamed.Text = "E&xit"
        '
        'menuedit
        '
        Me.menuedit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCut, Me.EditCopy, Me.EditPaste, Me._space3_1, Me.EditSelect, Me._Space4_4, Me.EditInsert, Me.EditDelete})
        Me.menuedit.Name = "menuedit"
        Me.menuedit.Size = New System.Drawing.Size(39, 20)
        Me.menuedit.Text = "&Edit"
        '
        'EditCut
        '
        Me.EditCut.Name = "EditCut"
        Me.EditCut.Size = New System.Drawing.Size(146, 22)
        Me.EditCut.Text = "Cut &Row"
        '
        'EditCopy
        '
        Me.EditCopy.Name = "EditCopy"
        Me.EditCopy.Size = New System.Drawing.Size(146, 22)
        Me.EditCopy.Text = "&Copy Row"
        '
        'EditPaste
        '
        Me.EditPaste.Name = "EditPaste"
        Me.EditPaste.Size = New System.Drawing.Size(146, 22)
        Me.EditPaste.Text = "&Paste Row"
        '
        '_space3_1
        '
        Me._space3_1.Name = "_space3_1"
        Me._space3_1.Size = New System.Drawing.Size(143, 6)
        '
        'EditSelect
        '
        Me.EditSelect.Name = "EditSelect"
        Me.EditSelect.Size = New System.Drawing.Size(146, 22)
        Me.EditSelect.Text = "&Select All"
        '
        '_Space4_4
        '
        Me._Space4_4.Name = "_Space4_4"
        Me._Space4_4.Size = New System.Drawing.Size(143, 6)
        '
        'EditInsert
        '
        Me.EditInsert.Name = "EditInsert"
        Me.EditInsert.Size = New System.Drawing.Size(146, 22)
        Me.EditInsert.Text = "&Insert Row"
        '
        'EditDelete
        '
        Me.EditDelete.Name = "EditDelete"
        Me.EditDelete.Size = New System.Drawing.Size(146, 22)
        Me.EditDelete.Text = "&Delete Row(s)"
        '
        'mnuUpDatemnu
        '
        Me.mnuUpDatemnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpDateCost, Me.mnuUpDateResale})
        Me.mnuUpDatemnu.Name = "mnuUpDatemnu"
        Me.mnuUpDatemnu.Size = New System.Drawing.Size(91, 20)
        Me.mnuUpDatemnu.Text = "&Update Prices"
        '
        'mnuUpDateCost
        '
        Me.mnuUpDateCost.Name = "mnuUpDateCost"
        Me.mnuUpDateCost.Size = New System.Drawing.Size(107, 22)
        Me.mnuUpDateCost.Text = "&Cost"
        '
        'mnuUpDateResale
        '
        Me.mnuUpDateResale.Name = "mnuUpDateResale"
        Me.mnuUpDateResale.Size = New System.Drawing.Size(107, 22)
        Me.mnuUpDateResale.Text = "&Resale"
        '
        'mnusetup
        '
        Me.mnusetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnul1, Me.mnul2, Me.mnuhello, Me.mnuSetRate, Me.mnut1, Me.mnut2})
        Me.mnusetup.Name = "mnusetup"
        Me.mnusetup.Size = New System.Drawing.Size(75, 20)
        Me.mnusetup.Text = "&Labor Rate"
        '
        'mnul1
        '
        Me.mnul1.Checked = True
        Me.mnul1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnul1.Name = "mnul1"
        Me.mnul1.Size = New System.Drawing.Size(243, 22)
        Me.mnul1.Text = "Labor Units Are &Hrly Rates"
        '
        'mnul2
        '
        Me.mnul2.Name = "mnul2"
        Me.mnul2.Size = New System.Drawing.Size(243, 22)
        Me.mnul2.Text = "Labor Units Are Periods Of &Time"
        '
        'mnuhello
        '
        Me.mnuhello.Name = "mnuhello"
        Me.mnuhello.Size = New System.Drawing.Size(243, 22)
        Me.mnuhello.Text = "hello"
        Me.mnuhello.Visible = False
        '
        'mnuSetRate
        '
        Me.mnuSetRate.Name = "mnuSetRate"
        Me.mnuSetRate.Size = New System.Drawing.Size(243, 22)
        Me.mnuSetRate.Text = " &Set Hrly Rate"
        Me.mnuSetRate.Visible = False
        '
        'mnut1
        '
        Me.mnut1.Enabled = False
        Me.mnut1.Name = "mnut1"
        Me.mnut1.Size = New System.Drawing.Size(243, 22)
        Me.mnut1.Text = "Use Tax Rates From &DataSource"
        Me.mnut1.Visible = False
        '
        'mnut2
        '
        Me.mnut2.Enabled = False
        Me.mnut2.Name = "mnut2"
        Me.mnut2.Size = New System.Drawing.Size(243, 22)
        Me.mnut2.Text = "Specify A Tax Rate"
        Me.mnut2.Visible = False
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuES2, Me.Form1ToolStripMenuItem, Me.ToolStripSeparator18, Me.mnuEstSummary, Me.mnuPrintASM, Me.ToolStripMenuItem13, Me.ToolStripSeparator19, Me.mnuPrintSec, Me.ToolStripMenuItem14, Me.ToolStripSeparator20, Me.mnuProposal})
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Size = New System.Drawing.Size(59, 20)
        Me.mnuReports.Text = "&Reports"
        '
        'mnuES2
        '
        Me.mnuES2.Name = "mnuES2"
        Me.mnuES2.Size = New System.Drawing.Size(192, 22)
        Me.mnuES2.Text = "&Materials Summary"
        '
        'Form1ToolStripMenuItem
        '
        Me.Form1ToolStripMenuItem.Name = "Form1ToolStripMenuItem"
        Me.Form1ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.Form1ToolStripMenuItem.Text = "Material List"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(189, 6)
        '
        'mnuEstSummary
        '
        Me.mnuEstSummary.Enabled = False
        Me.mnuEstSummary.Name = "mnuEstSummary"
        Me.mnuEstSummary.Size = New System.Drawing.Size(192, 22)
        Me.mnuEstSummary.Text = "&Estimate Summary"
        Me.mnuEstSummary.Visible = False
        '
        'mnuPrintASM
        '
        Me.mnuPrintASM.Name = "mnuPrintASM"
        Me.mnuPrintASM.Size = New System.Drawing.Size(192, 22)
        Me.mnuPrintASM.Text = "&Assembly Report"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(192, 22)
        Me.ToolStripMenuItem13.Text = "Assembly Material List"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(189, 6)
        '
        'mnuPrintSec
        '
        Me.mnuPrintSec.Name = "mnuPrintSec"
        Me.mnuPrintSec.Size = New System.Drawing.Size(192, 22)
        Me.mnuPrintSec.Text = "&Section Report"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(192, 22)
        Me.ToolStripMenuItem14.Text = "Section Material List"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(189, 6)
        '
        'mnuProposal
        '
        Me.mnuProposal.Name = "mnuProposal"
        Me.mnuProposal.Size = New System.Drawing.Size(192, 22)
        Me.mnuProposal.Text = "&Proposal"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuviewedit, Me.mnuass, Me.mnusec, Me.mnuTimeMat, Me.mnuundateprice, Me.mnulaborratehlp, Me.mnudatasources})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "&Help"
        '
        'mnuviewedit
        '
        Me.mnuviewedit.Name = "mnuviewedit"
        Me.mnuviewedit.Size = New System.Drawing.Size(201, 22)
        Me.mnuviewedit.Text = "View/Edit Estimates"
        '
        'mnuass
        '
        Me.mnuass.Name = "mnuass"
        Me.mnuass.Size = New System.Drawing.Size(201, 22)
        Me.mnuass.Text = "&Assemblys"
        '
        'mnusec
        '
        Me.mnusec.Name = "mnusec"
        Me.mnusec.Size = New System.Drawing.Size(201, 22)
        Me.mnusec.Text = "&Sections"
        '
        'mnuTimeMat
        '
        Me.mnuTimeMat.Name = "mnuTimeMat"
        Me.mnuTimeMat.Size = New System.Drawing.Size(201, 22)
        Me.mnuTimeMat.Text = "&Time && Masterial Billing"
        '
        'mnuundateprice
        '
        Me.mnuundateprice.Name = "mnuundateprice"
        Me.mnuundateprice.Size = New System.Drawing.Size(201, 22)
        Me.mnuundateprice.Text = "&Update Pricing"
        '
        'mnulaborratehlp
        '
        Me.mnulaborratehlp.Name = "mnulaborratehlp"
        Me.mnulaborratehlp.Size = New System.Drawing.Size(201, 22)
        Me.mnulaborratehlp.Text = "&Labor Rate"
        '
        'mnudatasources
        '
        Me.mnudatasources.Name = "mnudatasources"
        Me.mnudatasources.Size = New System.Drawing.Size(201, 22)
        Me.mnudatasources.Text = "About &DataSources"
        '
        'mnuview
        '
        Me.mnuview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusmallfnts, Me.mnumediumfnts, Me.mnuLargefnts})
        Me.mnuview.Enabled = False
        Me.mnuview.Name = "mnuview"
        Me.mnuview.Size = New System.Drawing.Size(44, 20)
        Me.mnuview.Text = "&View"
        Me.mnuview.Visible = False
        '
        'mnusmallfnts
        '
        Me.mnusmallfnts.Name = "mnusmallfnts"
        Me.mnusmallfnts.Size = New System.Drawing.Size(151, 22)
        Me.mnusmallfnts.Text = "&Small Fonts"
        '
        'mnumediumfnts
        '
        Me.mnumediumfnts.Name = "mnumediumfnts"
        Me.mnumediumfnts.Size = New System.Drawing.Size(151, 22)
        Me.mnumediumfnts.Text = "&Medium Fonts"
        '
        'mnuLargefnts
        '
        Me.mnuLargefnts.Name = "mnuLargefnts"
        Me.mnuLargefnts.Size = New System.Drawing.Size(151, 22)
        Me.mnuLargefnts.Text = "&Large Fonts"
        '
        'mnuest
        '
        Me.mnuest.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuestreturn})
        Me.mnuest.Enabled = False
        Me.mnuest.Name = "mnuest"
        Me.mnuest.Size = New System.Drawing.Size(34, 20)
        Me.mnuest.Text = "est"
        Me.mnuest.Visible = False
        '
        'mnuestreturn
        '
        Me.mnuestreturn.Name = "mnuestreturn"
        Me.mnuestreturn.Size = New System.Drawing.Size(174, 22)
        Me.mnuestreturn.Text = "&Return To Estimate"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDocument1
        '
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator2, Me.ToolStripMenuItem4, Me.ToolStripSeparator3, Me.ToolStripMenuItem5, Me.ToolStripSeparator4, Me.ToolStripMenuItem6, Me.ToolStripSeparator5, Me.ToolStripMenuItem11, Me.ToolStripSeparator9, Me.ToolStripMenuItem12, Me.ToolStripSeparator12, Me.ToolStripMenuItem7})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(191, 244)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem1.Text = "&Load New DataSource"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem2.Text = "&New Assembly"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem3.Text = "&Edit  Assembly"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem4.Text = "&Insert Assembly"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem5.Text = "&Add Section"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem6.Text = "Edit &Customer Info"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem11.Text = "C&opy Estimate"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem12.Text = "&Delete Estimate"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(187, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItem7.Text = "E&xit"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(136, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(77, 14)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Same As Billing"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'EstimateViewEditForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 551)
        Me.Controls.Add(Me.EstimateViewEditFormFrame)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 34)
        Me.MaximizeBox = False
        Me.Name = "EstimateViewEditForm2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estimate View-Edit"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.EstimateViewEditFormFrame.ResumeLayout(False)
        Me.EstimateViewEditFormFrame.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me._Frame2_0.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me._MainMainFrame_0.ResumeLayout(False)
        Me._Frame4_0.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me.FlexGridFrame.ResumeLayout(False)
        Me.FlexGridFrame.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainMainFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Space4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.space3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spacef1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spacef2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
