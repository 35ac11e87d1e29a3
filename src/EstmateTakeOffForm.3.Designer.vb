Partial Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstmateTakeOffForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.AdditionalJobDescription = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.JobDescription = New System.Windows.Forms.TextBox
        Me.CustomerName = New System.Windows.Forms.ComboBox
        Me.MaterialsSelectionButton = New System.Windows.Forms.Button
        Me.TotalMaterials = New System.Windows.Forms.TextBox
        Me.TotalLabor = New System.Windows.Forms.TextBox
        Me.TotalTax = New System.Windows.Forms.TextBox
        Me.AssemblyCombo = New System.Windows.Forms.ComboBox
        Me.TakeOffWindow = New System.Windows.Forms.GroupBox
        Me.HScroll1 = New System.Windows.Forms.HScrollBar
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.AddSecButton = New System.Windows.Forms.Button
        Me._Frame2_1 = New System.Windows.Forms.GroupBox
        Me.AssemblyButton = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.JobName = New System.Windows.Forms.TextBox
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me.EditCustomerButton = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.JobId = New System.Windows.Forms.TextBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.NewCustomerButton = New System.Windows.Forms.Button
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.FlexgridFrame = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.CellEditor = New System.Windows.Forms.TextBox
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.space_Renamed = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.space12 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.space3 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.seperator112 = New System.Windows.Forms.ToolStripSeparator
        Me.LoadDataSource = New System.Windows.Forms.ToolStripMenuItem
        Me.spacee = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCustEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.space224 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNewAssembly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEDditAssembly = New System.Windows.Forms.ToolStripMenuItem
        Me.space402 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuInsertassembly = New System.Windows.Forms.ToolStripMenuItem
        Me._space_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAddSec = New System.Windows.Forms.ToolStripMenuItem
        Me.spacer456 = New System.Windows.Forms.ToolStripSeparator
        Me.Exit_Renamed = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.firstspace = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.editspace = New System.Windows.Forms.ToolStripSeparator
        Me.EditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.EditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.space1 = New System.Windows.Forms.ToolStripSeparator
        Me.EditSelect = New System.Windows.Forms.ToolStripMenuItem
        Me._space3_4 = New System.Windows.Forms.ToolStripSeparator
        Me.EditInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.EditDelete = New System.Windows.Forms.ToolStripMenuItem
        Me._space12_12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuupdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdateCost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdateResale = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhello = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetrate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsProposalsEtc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEstReport2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEstSumt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintASM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrintSec = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuProposal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewEst = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAss = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusec = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTimeMat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuupdatehelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnulaborratehlp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataSource = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.Frame8.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.TakeOffWindow.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.FlexgridFrame.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.space_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.space12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.space3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame8.Controls.Add(Me.AdditionalJobDescription)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(504, 24)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(289, 113)
        Me.Frame8.TabIndex = 32
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Additional  Job Description"
        Me.ToolTip1.SetToolTip(Me.Frame8, "Job Description")
        Me.Frame8.Visible = False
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
        Me.AdditionalJobDescription.Size = New System.Drawing.Size(273, 89)
        Me.AdditionalJobDescription.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.AdditionalJobDescription, "`Crtl & Enter'   For New  Line")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame1.Controls.Add(Me.JobDescription)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(504, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(289, 113)
        Me.Frame1.TabIndex = 19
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
        Me.JobDescription.Size = New System.Drawing.Size(273, 89)
        Me.JobDescription.TabIndex = 2
        '
        'CustomerName
        '
        Me.CustomerName.BackColor = System.Drawing.SystemColors.Window
        Me.CustomerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.CustomerName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomerName.Location = New System.Drawing.Point(8, 24)
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomerName.Size = New System.Drawing.Size(217, 22)
        Me.CustomerName.TabIndex = 14
        Me.CustomerName.TabStop = False
        Me.CustomerName.Text = "Combo2"
        Me.ToolTip1.SetToolTip(Me.CustomerName, "Return/Enter To Select")
        '
        'MaterialsSelectionButton
        '
        Me.MaterialsSelectionButton.BackColor = System.Drawing.SystemColors.Control
        Me.MaterialsSelectionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaterialsSelectionButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaterialsSelectionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaterialsSelectionButton.Location = New System.Drawing.Point(288, 152)
        Me.MaterialsSelectionButton.Name = "MaterialsSelectionButton"
        Me.MaterialsSelectionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaterialsSelectionButton.Size = New System.Drawing.Size(137, 25)
        Me.MaterialsSelectionButton.TabIndex = 4
        Me.MaterialsSelectionButton.Text = "Materials Selection"
        Me.ToolTip1.SetToolTip(Me.MaterialsSelectionButton, "Materials Selection")
        Me.MaterialsSelectionButton.UseVisualStyleBackColor = False
        '
        'TotalMaterials
        '
        Me.TotalMaterials.AcceptsReturn = True
        Me.TotalMaterials.BackColor = System.Drawing.SystemColors.Window
        Me.TotalMaterials.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalMaterials.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalMaterials.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalMaterials.Location = New System.Drawing.Point(240, 456)
        Me.TotalMaterials.MaxLength = 0
        Me.TotalMaterials.Name = "TotalMaterials"
        Me.TotalMaterials.ReadOnly = True
        Me.TotalMaterials.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalMaterials.Size = New System.Drawing.Size(113, 20)
        Me.TotalMaterials.TabIndex = 7
        Me.TotalMaterials.TabStop = False
        Me.TotalMaterials.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalMaterials, "Materials Total")
        '
        'TotalLabor
        '
        Me.TotalLabor.AcceptsReturn = True
        Me.TotalLabor.BackColor = System.Drawing.SystemColors.Window
        Me.TotalLabor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalLabor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalLabor.Location = New System.Drawing.Point(392, 456)
        Me.TotalLabor.MaxLength = 0
        Me.TotalLabor.Name = "TotalLabor"
        Me.TotalLabor.ReadOnly = True
        Me.TotalLabor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalLabor.Size = New System.Drawing.Size(97, 20)
        Me.TotalLabor.TabIndex = 6
        Me.TotalLabor.TabStop = False
        Me.TotalLabor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalLabor, "Labor Totals")
        '
        'TotalTax
        '
        Me.TotalTax.AcceptsReturn = True
        Me.TotalTax.BackColor = System.Drawing.SystemColors.Window
        Me.TotalTax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalTax.Location = New System.Drawing.Point(536, 456)
        Me.TotalTax.MaxLength = 0
        Me.TotalTax.Name = "TotalTax"
        Me.TotalTax.ReadOnly = True
        Me.TotalTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalTax.Size = New System.Drawing.Size(97, 20)
        Me.TotalTax.TabIndex = 5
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
        Me.AssemblyCombo.Location = New System.Drawing.Point(8, 16)
        Me.AssemblyCombo.Name = "AssemblyCombo"
        Me.AssemblyCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyCombo.Size = New System.Drawing.Size(273, 22)
        Me.AssemblyCombo.TabIndex = 28
        Me.AssemblyCombo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.AssemblyCombo, "Return/Enter To Select")
        '
        'TakeOffWindow
        '
        Me.TakeOffWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TakeOffWindow.Controls.Add(Me.HScroll1)
        Me.TakeOffWindow.Controls.Add(Me.Frame8)
        Me.TakeOffWindow.Controls.Add(Me.Frame7)
        Me.TakeOffWindow.Controls.Add(Me.AddSecButton)
        Me.TakeOffWindow.Controls.Add(Me._Frame2_1)
        Me.TakeOffWindow.Controls.Add(Me.AssemblyButton)
        Me.TakeOffWindow.Controls.Add(Me.Frame1)
        Me.TakeOffWindow.Controls.Add(Me.Frame3)
        Me.TakeOffWindow.Controls.Add(Me._Frame2_0)
        Me.TakeOffWindow.Controls.Add(Me.MaterialsSelectionButton)
        Me.TakeOffWindow.Controls.Add(Me.TotalMaterials)
        Me.TakeOffWindow.Controls.Add(Me.TotalLabor)
        Me.TakeOffWindow.Controls.Add(Me.TotalTax)
        Me.TakeOffWindow.Controls.Add(Me.txtTotal)
        Me.TakeOffWindow.Controls.Add(Me.FlexgridFrame)
        Me.TakeOffWindow.Controls.Add(Me.Label8)
        Me.TakeOffWindow.Controls.Add(Me.Label6)
        Me.TakeOffWindow.Controls.Add(Me.Label5)
        Me.TakeOffWindow.Controls.Add(Me.Label7)
        Me.TakeOffWindow.Controls.Add(Me.Label1)
        Me.TakeOffWindow.Controls.Add(Me.Label2)
        Me.TakeOffWindow.Controls.Add(Me.Label3)
        Me.TakeOffWindow.Controls.Add(Me.Label4)
        Me.TakeOffWindow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TakeOffWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TakeOffWindow.Location = New System.Drawing.Point(0, 24)
        Me.TakeOffWindow.Name = "TakeOffWindow"
        Me.TakeOffWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TakeOffWindow.Size = New System.Drawing.Size(817, 510)
        Me.TakeOffWindow.TabIndex = 0
        Me.TakeOffWindow.TabStop = False
        Me.TakeOffWindow.Text = "/* x"
        '
        'HScroll1
        '
        Me.HScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll1.LargeChange = 1
        Me.HScroll1.Location = New System.Drawing.Point(504, 8)
        Me.HScroll1.Maximum = 32767
        Me.HScroll1.Name = "HScroll1"
        Me.HScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll1.Size = New System.Drawing.Size(25, 10)
        Me.HScroll1.TabIndex = 34
        Me.HScroll1.TabStop = True
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.ProgressBar1)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.Color.Black
        Me.Frame7.Location = New System.Drawing.Point(448, 132)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(337, 57)
        Me.Frame7.TabIndex = 30
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Loading........"
        Me.Frame7.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 24)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(321, 25)
        Me.ProgressBar1.TabIndex = 31
        '
        'AddSecButton
        '
        Me.AddSecButton.BackColor = System.Drawing.SystemColors.Control
        Me.AddSecButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddSecButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSecButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddSecButton.Location = New System.Drawing.Point(632, 152)
        Me.AddSecButton.Name = "AddSecButton"
        Me.AddSecButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddSecButton.Size = New System.Drawing.Size(137, 25)
        Me.AddSecButton.TabIndex = 6
        Me.AddSecButton.Text = "Add Section"
        Me.AddSecButton.UseVisualStyleBackColor = False
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Frame2_1.Controls.Add(Me.AssemblyCombo)
        Me._Frame2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_1, CType(1, Short))
        Me._Frame2_1.Location = New System.Drawing.Point(464, 136)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(305, 49)
        Me._Frame2_1.TabIndex = 0
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "Assemblys"
        '
        'AssemblyButton
        '
        Me.AssemblyButton.BackColor = System.Drawing.SystemColors.Control
        Me.AssemblyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AssemblyButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AssemblyButton.Location = New System.Drawing.Point(464, 152)
        Me.AssemblyButton.Name = "AssemblyButton"
        Me.AssemblyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyButton.Size = New System.Drawing.Size(137, 25)
        Me.AssemblyButton.TabIndex = 5
        Me.AssemblyButton.Text = "Insert Assembly"
        Me.AssemblyButton.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame3.Controls.Add(Me.CheckBox1)
        Me.Frame3.Controls.Add(Me.JobName)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(272, 24)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(225, 113)
        Me.Frame3.TabIndex = 17
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Job Name - Location"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(136, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(77, 14)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Same As Billing"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'JobName
        '
        Me.JobName.AcceptsReturn = True
        Me.JobName.BackColor = System.Drawing.SystemColors.Window
        Me.JobName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JobName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.JobName.Location = New System.Drawing.Point(8, 16)
        Me.JobName.MaxLength = 255
        Me.JobName.Multiline = True
        Me.JobName.Name = "JobName"
        Me.JobName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.JobName.Size = New System.Drawing.Size(201, 89)
        Me.JobName.TabIndex = 1
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Frame2_0.Controls.Add(Me.EditCustomerButton)
        Me._Frame2_0.Controls.Add(Me.Frame4)
        Me._Frame2_0.Controls.Add(Me.Frame5)
        Me._Frame2_0.Controls.Add(Me.Frame6)
        Me._Frame2_0.Controls.Add(Me.NewCustomerButton)
        Me._Frame2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_0, CType(0, Short))
        Me._Frame2_0.Location = New System.Drawing.Point(8, 16)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(257, 153)
        Me._Frame2_0.TabIndex = 0
        Me._Frame2_0.TabStop = False
        '
        'EditCustomerButton
        '
        Me.EditCustomerButton.BackColor = System.Drawing.SystemColors.Control
        Me.EditCustomerButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditCustomerButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditCustomerButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditCustomerButton.Location = New System.Drawing.Point(16, 72)
        Me.EditCustomerButton.Name = "EditCustomerButton"
        Me.EditCustomerButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditCustomerButton.Size = New System.Drawing.Size(121, 25)
        Me.EditCustomerButton.TabIndex = 25
        Me.EditCustomerButton.Text = "Edit Customer Info"
        Me.EditCustomerButton.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame4.Controls.Add(Me.JobId)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(152, 104)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(97, 41)
        Me.Frame4.TabIndex = 15
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "JobIdNumber"
        '
        'JobId
        '
        Me.JobId.AcceptsReturn = True
        Me.JobId.BackColor = System.Drawing.SystemColors.Window
        Me.JobId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JobId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.JobId.Location = New System.Drawing.Point(8, 16)
        Me.JobId.MaxLength = 0
        Me.JobId.Name = "JobId"
        Me.JobId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobId.Size = New System.Drawing.Size(81, 20)
        Me.JobId.TabIndex = 16
        Me.JobId.TabStop = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame5.Controls.Add(Me.TextBox1)
        Me.Frame5.Controls.Add(Me.CustomerName)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(16, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(233, 57)
        Me.Frame5.TabIndex = 13
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Customer Name"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(217, 20)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.TabStop = False
        Me.TextBox1.Visible = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame6.Controls.Add(Me.txtDate)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(16, 104)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(129, 41)
        Me.Frame6.TabIndex = 11
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Date"
        '
        'txtDate
        '
        Me.txtDate.AcceptsReturn = True
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDate.Location = New System.Drawing.Point(8, 16)
        Me.txtDate.MaxLength = 0
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate.Size = New System.Drawing.Size(105, 20)
        Me.txtDate.TabIndex = 12
        Me.txtDate.TabStop = False
        Me.txtDate.Text = "Date"
        '
        'NewCustomerButton
        '
        Me.NewCustomerButton.BackColor = System.Drawing.SystemColors.Control
        Me.NewCustomerButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewCustomerButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewCustomerButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewCustomerButton.Location = New System.Drawing.Point(144, 72)
        Me.NewCustomerButton.Name = "NewCustomerButton"
        Me.NewCustomerButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewCustomerButton.Size = New System.Drawing.Size(105, 25)
        Me.NewCustomerButton.TabIndex = 10
        Me.NewCustomerButton.TabStop = False
        Me.NewCustomerButton.Text = "Add New Customer"
        Me.NewCustomerButton.UseVisualStyleBackColor = False
        '
        'txtTotal
        '
        Me.txtTotal.AcceptsReturn = True
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal.Location = New System.Drawing.Point(672, 456)
        Me.txtTotal.MaxLength = 0
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal.Size = New System.Drawing.Size(105, 20)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.TabStop = False
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FlexgridFrame
        '
        Me.FlexgridFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FlexgridFrame.ContextMenuStrip = Me.ContextMenuStrip2
        Me.FlexgridFrame.Controls.Add(Me.CellEditor)
        Me.FlexgridFrame.Controls.Add(Me.MSHFlexGrid2)
        Me.FlexgridFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlexgridFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlexgridFrame.Location = New System.Drawing.Point(8, 192)
        Me.FlexgridFrame.Name = "FlexgridFrame"
        Me.FlexgridFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlexgridFrame.Size = New System.Drawing.Size(785, 257)
        Me.FlexgridFrame.TabIndex = 1
        Me.FlexgridFrame.TabStop = False
        Me.FlexgridFrame.Text = "Datasource Name"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripSeparator2, Me.ToolStripMenuItem5, Me.ToolStripSeparator3, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(149, 176)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem1.Text = "&Materials Selection"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem2.Text = "Cut &Row "
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem3.Text = "&Copy Row"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem4.Text = "&Paste Row"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem5.Text = "&Select All"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem6.Text = "&Insert Row"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem7.Text = "&Delete Row(s)"
        '
        'CellEditor
        '
        Me.CellEditor.AcceptsReturn = True
        Me.CellEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CellEditor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CellEditor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CellEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellEditor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CellEditor.Location = New System.Drawing.Point(480, 0)
        Me.CellEditor.MaxLength = 0
        Me.CellEditor.Name = "CellEditor"
        Me.CellEditor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CellEditor.Size = New System.Drawing.Size(89, 13)
        Me.CellEditor.TabIndex = 2
        Me.CellEditor.TabStop = False
        Me.CellEditor.Text = "CellEditor"
        Me.CellEditor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CellEditor.Visible = False
        '
        'MSHFlexGrid2
        '
        Me.MSHFlexGrid2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.MSHFlexGrid2.DataSource = Nothing
        Me.MSHFlexGrid2.Location = New System.Drawing.Point(3, 16)
        Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
        Me.MSHFlexGrid2.OcxState = CType(resources.GetObject("MSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid2.Size = New System.Drawing.Size(777, 233)
        Me.MSHFlexGrid2.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(192, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(113, 17)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Status:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(129, 17)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Hrly Rate"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Labor:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(760, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(28, 11)
        Me.Label7.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(240, 480)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Total Materials"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(392, 480)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 25)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Total Labor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(536, 480)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Total Tax"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(672, 480)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "TOTAL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'space_Renamed
        '
        '
        'space12
        '
        '
        'space3
        '
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.EditMenu, Me.mnuupdate, Me.mnusetup, Me.ReportsProposalsEtc, Me.mnuhelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu1.Size = New System.Drawing.Size(793, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.ToolStripMenuItem11, Me.seperator112, Me.ToolStripSeparator7, Me.LoadDataSource, Me.spacee, Me.mnuCustEdit, Me.space224, Me.mnuNewAssembly, Me.mnuEDditAssembly, Me.space402, Me.mnuInsertassembly, Me._space_2, Me.mnuAddSec, Me.spacer456, Me.Exit_Renamed})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(215, 22)
        Me.mnuNew.Text = "&New Estimate"
        '
        'seperator112
        '
        Me.seperator112.Name = "seperator112"
        Me.seperator112.Size = New System.Drawing.Size(212, 6)
        '
        'LoadDataSource
        '
        Me.LoadDataSource.Name = "LoadDataSource"
        Me.LoadDataSource.Size = New System.Drawing.Size(215, 22)
        Me.LoadDataSource.Text = "&Load New DataSource"
        '
        'spacee
        '
        Me.spacee.Name = "spacee"
        Me.spacee.Size = New System.Drawing.Size(212, 6)
        '
        'mnuCustEdit
        '
        Me.mnuCustEdit.Name = "mnuCustEdit"
        Me.mnuCustEdit.Size = New System.Drawing.Size(215, 22)
        Me.mnuCustEdit.Text = "Edit &Customer Info"
        '
        'space224
        '
        Me.space224.Name = "space224"
        Me.space224.Size = New System.Drawing.Size(212, 6)
        '
        'mnuNewAssembly
        '
        Me.mnuNewAssembly.Name = "mnuNewAssembly"
        Me.mnuNewAssembly.Size = New System.Drawing.Size(215, 22)
        Me.mnuNewAssembly.Text = "N&ew Assembly"
        '
        'mnuEDditAssembly
        '
        Me.mnuEDditAssembly.Name = "mnuEDditAssembly"
        Me.mnuEDditAssembly.Size = New System.Drawing.Size(215, 22)
        Me.mnuEDditAssembly.Text = "&Edit Assembly"
        '
        'space402
        '
        Me.space402.Name = "space402"
        Me.space402.Size = New System.Drawing.Size(212, 6)
        '
        'mnuInsertassembly
        '
        Me.mnuInsertassembly.Name = "mnuInsertassembly"
        Me.mnuInsertassembly.Size = New System.Drawing.Size(215, 22)
        Me.mnuInsertassembly.Text = "&Insert Assembly"
        '
        '_space_2
        '
        Me._space_2.Name = "_space_2"
        Me._space_2.Size = New System.Drawing.Size(212, 6)
        '
        'mnuAddSec
        '
        Me.mnuAddSec.Name = "mnuAddSec"
        Me.mnuAddSec.Size = New System.Drawing.Size(215, 22)
        Me.mnuAddSec.Text = "&Add Section"
        '
        'spacer456
        '
        Me.spacer456.Name = "spacer456"
        Me.spacer456.Size = New System.Drawing.Size(212, 6)
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.Size = New System.Drawing.Size(215, 22)
        Me.Exit_Renamed.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.firstspace, Me.mnuSelect, Me.editspace, Me.EditCut, Me.EditCopy, Me.EditPaste, Me.space1, Me.EditSelect, Me._space3_4, Me.EditInsert, Me.EditDelete, Me._space12_12})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(39, 20)
        Me.EditMenu.Text = "&Edit"
        '
        'firstspace
        '
        Me.firstspace.Name = "firstspace"
        Me.firstspace.Size = New System.Drawing.Size(170, 6)
        '
        'mnuSelect
        '
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Size = New System.Drawing.Size(173, 22)
        Me.mnuSelect.Text = "&Materials Selection"
        '
        'editspace
        '
        Me.editspace.Name = "editspace"
        Me.editspace.Size = New System.Drawing.Size(170, 6)
        '
        'EditCut
        '
        Me.EditCut.Name = "EditCut"
        Me.EditCut.Size = New System.Drawing.Size(173, 22)
        Me.EditCut.Text = "Cut &Row "
        '
        'EditCopy
        '
        Me.EditCopy.Name = "EditCopy"
        Me.EditCopy.Size = New System.Drawing.Size(173, 22)
        Me.EditCopy.Text = "&Copy Row"
        '
        'EditPaste
        '
        Me.EditPaste.Name = "EditPaste"
        Me.EditPaste.Size = New System.Drawing.Size(173, 22)
        Me.EditPaste.Text = "&Paste Row"
        '
        'space1
        '
        Me.space1.Name = "space1"
        Me.space1.Size = New System.Drawing.Size(170, 6)
        '
        'EditSelect
        '
        Me.EditSelect.Name = "EditSelect"
        Me.EditSelect.Size = New System.Drawing.Size(173, 22)
        Me.EditSelect.Text = "&Select All"
        '
        '_space3_4
        '
        Me._space3_4.Name = "_space3_4"
        Me._space3_4.Size = New System.Drawing.Size(170, 6)
        '
        'EditInsert
        '
        Me.EditInsert.Name = "EditInsert"
        Me.EditInsert.Size = New System.Drawing.Size(173, 22)
        Me.EditInsert.Text = "&Insert Row"
        '
        'EditDelete
        '
        Me.EditDelete.Name = "EditDelete"
        Me.EditDelete.Size = New System.Drawing.Size(173, 22)
        Me.EditDelete.Text = "&Delete Row(s)"
        '
        '_space12_12
        '
        Me._space12_12.Name = "_space12_12"
        Me._space12_12.Size = New System.Drawing.Size(170, 6)
        '
        'mnuupdate
        '
        Me.mnuupdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpdateCost, Me.mnuUpdateResale})
        Me.mnuupdate.Name = "mnuupdate"
        Me.mnuupdate.Size = New System.Drawing.Size(97, 20)
        Me.mnuupdate.Text = "&Update Pricing"
        '
        'mnuUpdateCost
        '
        Me.mnuUpdateCost.Name = "mnuUpdateCost"
        Me.mnuUpdateCost.Size = New System.Drawing.Size(107, 22)
        Me.mnuUpdateCost.Text = "&Cost"
        '
        'mnuUpdateResale
        '
        Me.mnuUpdateResale.Name = "mnuUpdateResale"
        Me.mnuUpdateResale.Size = New System.Drawing.Size(107, 22)
        Me.mnuUpdateResale.Text = "&Resale"
        '
        'mnusetup
        '
        Me.mnusetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnul1, Me.mnul2, Me.mnuhello, Me.mnusetrate, Me.mnut1, Me.mnut2})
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
        Me.mnuhello.Text = "Hello"
        Me.mnuhello.Visible = False
        '
        'mnusetrate
        '
        Me.mnusetrate.Name = "mnusetrate"
        Me.mnusetrate.Size = New System.Drawing.Size(243, 22)
        Me.mnusetrate.Text = "  &Set Hrly Rate"
        Me.mnusetrate.Visible = False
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
        'ReportsProposalsEtc
        '
        Me.ReportsProposalsEtc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEstReport2, Me.ToolStripMenuItem8, Me.ToolStripSeparator4, Me.mnuEstSumt, Me.mnuPrintASM, Me.ToolStripMenuItem10, Me.ToolStripSeparator5, Me.mnuPrintSec, Me.ToolStripMenuItem9, Me.ToolStripSeparator6, Me.mnuProposal})
        Me.ReportsProposalsEtc.Name = "ReportsProposalsEtc"
        Me.ReportsProposalsEtc.Size = New System.Drawing.Size(59, 20)
        Me.ReportsProposalsEtc.Text = "&Reports"
        '
        'mnuEstReport2
        '
        Me.mnuEstReport2.Name = "mnuEstReport2"
        Me.mnuEstReport2.Size = New System.Drawing.Size(197, 22)
        Me.mnuEstReport2.Text = "&Materials  Summary"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(197, 22)
        Me.ToolStripMenuItem8.Text = "Material List"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(194, 6)
        '
        'mnuEstSumt
        '
        Me.mnuEstSumt.Enabled = False
        Me.mnuEstSumt.Name = "mnuEstSumt"
        Me.mnuEstSumt.Size = New System.Drawing.Size(197, 22)
        Me.mnuEstSumt.Text = "&Estimate Summary"
        Me.mnuEstSumt.Visible = False
        '
        'mnuPrintASM
        '
        Me.mnuPrintASM.Name = "mnuPrintASM"
        Me.mnuPrintASM.Size = New System.Drawing.Size(197, 22)
        Me.mnuPrintASM.Text = "&Assembly Report"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(197, 22)
        Me.ToolStripMenuItem10.Text = "Assembly Materials List"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(194, 6)
        '
        'mnuPrintSec
        '
        Me.mnuPrintSec.Name = "mnuPrintSec"
        Me.mnuPrintSec.Size = New System.Drawing.Size(197, 22)
        Me.mnuPrintSec.Text = "&Section Report"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(197, 22)
        Me.ToolStripMenuItem9.Text = "Sections Materials List"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(194, 6)
        '
        'mnuProposal
        '
        Me.mnuProposal.Name = "mnuProposal"
        Me.mnuProposal.Size = New System.Drawing.Size(197, 22)
        Me.mnuProposal.Text = "&Proposal"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewEst, Me.mnuAss, Me.mnusec, Me.mnuTimeMat, Me.mnuupdatehelp, Me.mnulaborratehlp, Me.mnuDataSource})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "&Help"
        '
        'mnuNewEst
        '
        Me.mnuNewEst.Name = "mnuNewEst"
        Me.mnuNewEst.Size = New System.Drawing.Size(199, 22)
        Me.mnuNewEst.Text = "&Enter New Estimate"
        '
        'mnuAss
        '
        Me.mnuAss.Name = "mnuAss"
        Me.mnuAss.Size = New System.Drawing.Size(199, 22)
        Me.mnuAss.Text = "&Assemblys"
        '
        'mnusec
        '
        Me.mnusec.Name = "mnusec"
        Me.mnusec.Size = New System.Drawing.Size(199, 22)
        Me.mnusec.Text = "&Sections"
        '
        'mnuTimeMat
        '
        Me.mnuTimeMat.Name = "mnuTimeMat"
        Me.mnuTimeMat.Size = New System.Drawing.Size(199, 22)
        Me.mnuTimeMat.Text = "&Time && Material  Billing"
        '
        'mnuupdatehelp
        '
        Me.mnuupdatehelp.Name = "mnuupdatehelp"
        Me.mnuupdatehelp.Size = New System.Drawing.Size(199, 22)
        Me.mnuupdatehelp.Text = "&Update Pricing"
        '
        'mnulaborratehlp
        '
        Me.mnulaborratehlp.Name = "mnulaborratehlp"
        Me.mnulaborratehlp.Size = New System.Drawing.Size(199, 22)
        Me.mnulaborratehlp.Text = "&Labor Rate"
        '
        'mnuDataSource
        '
        Me.mnuDataSource.Name = "mnuDataSource"
        Me.mnuDataSource.Size = New System.Drawing.Size(199, 22)
        Me.mnuDataSource.Text = "About &DataSources"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuItem
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem11.Text = "&View/Edit Existing Estimate"
        '
        'EstmateTakeOffForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(793, 539)
        Me.Controls.Add(Me.TakeOffWindow)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(149, 51)
        Me.MaximizeBox = False
        Me.Name = "EstmateTakeOffForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TakeOff Window"
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TakeOffWindow.ResumeLayout(False)
        Me.TakeOffWindow.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me._Frame2_1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.FlexgridFrame.ResumeLayout(False)
        Me.FlexgridFrame.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.space_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.space12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.space3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region 
End Class
