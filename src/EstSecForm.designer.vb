Partial Class EstSecForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FilemnuSectionform As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnunewdatasource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spacespace As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MatSelmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents space201 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Returnmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents space101 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoadDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spacer6777 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Exitmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Editmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editcopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editpaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents space1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents editselect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents space2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents editinsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editdelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdateCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdateResale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMathCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVDCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuServiceCalc As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstSecForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TotalTax = New System.Windows.Forms.TextBox
        Me.TotalLabor = New System.Windows.Forms.TextBox
        Me.TotalMaterials = New System.Windows.Forms.TextBox
        Me.MaterialsSelectionButton = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.AssemblyDescription = New System.Windows.Forms.TextBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MaterialSelecionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.FilemnuSectionform = New System.Windows.Forms.ToolStripMenuItem
        Me.mnunewdatasource = New System.Windows.Forms.ToolStripMenuItem
        Me.spacespace = New System.Windows.Forms.ToolStripSeparator
        Me.MatSelmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.space201 = New System.Windows.Forms.ToolStripSeparator
        Me.Returnmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.space101 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLoadDataSource = New System.Windows.Forms.ToolStripMenuItem
        Me.spacer6777 = New System.Windows.Forms.ToolStripSeparator
        Me.Exitmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.Editmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.editCut = New System.Windows.Forms.ToolStripMenuItem
        Me.editcopy = New System.Windows.Forms.ToolStripMenuItem
        Me.editpaste = New System.Windows.Forms.ToolStripMenuItem
        Me.space1 = New System.Windows.Forms.ToolStripSeparator
        Me.editselect = New System.Windows.Forms.ToolStripMenuItem
        Me.space2 = New System.Windows.Forms.ToolStripSeparator
        Me.editinsert = New System.Windows.Forms.ToolStripMenuItem
        Me.editdelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdateCost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdateResale = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhello = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetrate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCalc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMathCalc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVDCalc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuServiceCalc = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.FlexgridFrame = New System.Windows.Forms.GroupBox
        Me.CellEditor = New System.Windows.Forms.TextBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.AssemblyName = New System.Windows.Forms.TextBox
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.TakeOffWindow = New System.Windows.Forms.GroupBox
        Me.Frame1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlexgridFrame.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.TakeOffWindow.SuspendLayout()
        Me.SuspendLayout()
        '
        'TotalTax
        '
        Me.TotalTax.AcceptsReturn = True
        Me.TotalTax.BackColor = System.Drawing.SystemColors.Window
        Me.TotalTax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalTax.Location = New System.Drawing.Point(515, 513)
        Me.TotalTax.MaxLength = 0
        Me.TotalTax.Name = "TotalTax"
        Me.TotalTax.ReadOnly = True
        Me.TotalTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalTax.Size = New System.Drawing.Size(97, 20)
        Me.TotalTax.TabIndex = 4
        Me.TotalTax.TabStop = False
        Me.TotalTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalTax, "Tax Totals")
        '
        'TotalLabor
        '
        Me.TotalLabor.AcceptsReturn = True
        Me.TotalLabor.BackColor = System.Drawing.SystemColors.Window
        Me.TotalLabor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalLabor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalLabor.Location = New System.Drawing.Point(371, 513)
        Me.TotalLabor.MaxLength = 0
        Me.TotalLabor.Name = "TotalLabor"
        Me.TotalLabor.ReadOnly = True
        Me.TotalLabor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalLabor.Size = New System.Drawing.Size(97, 20)
        Me.TotalLabor.TabIndex = 5
        Me.TotalLabor.TabStop = False
        Me.TotalLabor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalLabor, "Labor Totals")
        '
        'TotalMaterials
        '
        Me.TotalMaterials.AcceptsReturn = True
        Me.TotalMaterials.BackColor = System.Drawing.SystemColors.Window
        Me.TotalMaterials.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalMaterials.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalMaterials.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalMaterials.Location = New System.Drawing.Point(219, 513)
        Me.TotalMaterials.MaxLength = 0
        Me.TotalMaterials.Name = "TotalMaterials"
        Me.TotalMaterials.ReadOnly = True
        Me.TotalMaterials.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalMaterials.Size = New System.Drawing.Size(113, 20)
        Me.TotalMaterials.TabIndex = 6
        Me.TotalMaterials.TabStop = False
        Me.TotalMaterials.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TotalMaterials, "Materials Total")
        '
        'MaterialsSelectionButton
        '
        Me.MaterialsSelectionButton.BackColor = System.Drawing.SystemColors.Control
        Me.MaterialsSelectionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaterialsSelectionButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaterialsSelectionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaterialsSelectionButton.Location = New System.Drawing.Point(296, 144)
        Me.MaterialsSelectionButton.Name = "MaterialsSelectionButton"
        Me.MaterialsSelectionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaterialsSelectionButton.Size = New System.Drawing.Size(137, 25)
        Me.MaterialsSelectionButton.TabIndex = 7
        Me.MaterialsSelectionButton.Text = "Materials Selection"
        Me.ToolTip1.SetToolTip(Me.MaterialsSelectionButton, "Materials Selection")
        Me.MaterialsSelectionButton.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Frame1.Controls.Add(Me.AssemblyDescription)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(288, 20)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(505, 115)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Section Description"
        Me.ToolTip1.SetToolTip(Me.Frame1, "Job Description")
        '
        'AssemblyDescription
        '
        Me.AssemblyDescription.AcceptsReturn = True
        Me.AssemblyDescription.BackColor = System.Drawing.SystemColors.Window
        Me.AssemblyDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AssemblyDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AssemblyDescription.Location = New System.Drawing.Point(8, 16)
        Me.AssemblyDescription.MaxLength = 0
        Me.AssemblyDescription.Multiline = True
        Me.AssemblyDescription.Name = "AssemblyDescription"
        Me.AssemblyDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyDescription.Size = New System.Drawing.Size(489, 89)
        Me.AssemblyDescription.TabIndex = 12
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(464, 144)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(137, 25)
        Me.Command1.TabIndex = 20
        Me.Command1.Text = "Return To Estimate"
        Me.ToolTip1.SetToolTip(Me.Command1, "Materials Selection")
        Me.Command1.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaterialSelecionToolStripMenuItem, Me.ToolStripMenuItem12, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripSeparator5, Me.ToolStripMenuItem9, Me.ToolStripSeparator6, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(140, 176)
        '
        'MaterialSelecionToolStripMenuItem
        '
        Me.MaterialSelecionToolStripMenuItem.Name = "MaterialSelecionToolStripMenuItem"
        Me.MaterialSelecionToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MaterialSelecionToolStripMenuItem.Text = "Material Selecion"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(136, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem6.Text = "Cut &Row"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem7.Text = "&Copy Row"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem8.Text = "&Paste Row"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(136, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem9.Text = "&Select All"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(136, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem10.Text = "&Insert Row"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem11.Text = "&Delete Row(s)"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilemnuSectionform, Me.Editmnu, Me.mnuUpdate, Me.mnusetup, Me.mnuCalc})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu1.Size = New System.Drawing.Size(796, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'FilemnuSectionform
        '
        Me.FilemnuSectionform.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnunewdatasource, Me.spacespace, Me.MatSelmnu, Me.space201, Me.Returnmnu, Me.space101, Me.mnuLoadDataSource, Me.spacer6777, Me.Exitmnu})
        Me.FilemnuSectionform.Name = "FilemnuSectionform"
        Me.FilemnuSectionform.Size = New System.Drawing.Size(37, 20)
        Me.FilemnuSectionform.Text = "&File"
        '
        'mnunewdatasource
        '
        Me.mnunewdatasource.Name = "mnunewdatasource"
        Me.mnunewdatasource.Size = New System.Drawing.Size(190, 22)
        Me.mnunewdatasource.Text = "&Load New DataSource"
        '
        'spacespace
        '
        Me.spacespace.Name = "spacespace"
        Me.spacespace.Size = New System.Drawing.Size(187, 6)
        '
        'MatSelmnu
        '
        Me.MatSelmnu.Name = "MatSelmnu"
        Me.MatSelmnu.Size = New System.Drawing.Size(190, 22)
        Me.MatSelmnu.Text = "&Material Selection"
        '
        'space201
        '
        Me.space201.Name = "space201"
        Me.space201.Size = New System.Drawing.Size(187, 6)
        '
        'Returnmnu
        '
        Me.Returnmnu.Name = "Returnmnu"
        Me.Returnmnu.Size = New System.Drawing.Size(190, 22)
        Me.Returnmnu.Text = "&Return To Estimate"
        '
        'space101
        '
        Me.space101.Name = "space101"
        Me.space101.Size = New System.Drawing.Size(187, 6)
        '
        'mnuLoadDataSource
        '
        Me.mnuLoadDataSource.Enabled = False
        Me.mnuLoadDataSource.Name = "mnuLoadDataSource"
        Me.mnuLoadDataSource.Size = New System.Drawing.Size(190, 22)
        Me.mnuLoadDataSource.Text = "&Load New DataSource"
        Me.mnuLoadDataSource.Visible = False
        '
        'spacer6777
        '
        Me.spacer6777.Name = "spacer6777"
        Me.spacer6777.Size = New System.Drawing.Size(187, 6)
        '
        'Exitmnu
        '
        Me.Exitmnu.Name = "Exitmnu"
        Me.Exitmnu.Size = New System.Drawing.Size(190, 22)
        Me.Exitmnu.Text = "&Exit"
        '
        'Editmnu
        '
        Me.Editmnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.editCut, Me.editcopy, Me.editpaste, Me.space1, Me.editselect, Me.space2, Me.editinsert, Me.editdelete})
        Me.Editmnu.Name = "Editmnu"
        Me.Editmnu.Size = New System.Drawing.Size(39, 20)
        Me.Editmnu.Text = "&Edit"
        '
        'editCut
        '
        Me.editCut.Name = "editCut"
        Me.editCut.Size = New System.Drawing.Size(146, 22)
        Me.editCut.Text = "Cut &Row"
        '
        'editcopy
        '
        Me.editcopy.Name = "editcopy"
        Me.editcopy.Size = New System.Drawing.Size(146, 22)
        Me.editcopy.Text = "&Copy Row"
        '
        'editpaste
        '
        Me.editpaste.Name = "editpaste"
        Me.editpaste.Size = New System.Drawing.Size(146, 22)
        Me.editpaste.Text = "&Paste Row"
        '
        'space1
        '
        Me.space1.Name = "space1"
        Me.space1.Size = New System.Drawing.Size(143, 6)
        '
        'editselect
        '
        Me.editselect.Name = "editselect"
        Me.editselect.Size = New System.Drawing.Size(146, 22)
        Me.editselect.Text = "&Select All"
        '
        'space2
        '
        Me.space2.Name = "space2"
        Me.space2.Size = New System.Drawing.Size(143, 6)
        '
        'editinsert
        '
        Me.editinsert.Name = "editinsert"
        Me.editinsert.Size = New System.Drawing.Size(146, 22)
        Me.editinsert.Text = "&Insert Row"
        '
        'editdelete
        '
        Me.editdelete.Name = "editdelete"
        Me.editdelete.Size = New System.Drawing.Size(146, 22)
        Me.editdelete.Text = "&Delete Row(s)"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpdateCost, Me.mnuUpdateResale})
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(91, 20)
        Me.mnuUpdate.Text = "&Update Prices"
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
        Me.mnusetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnul1, Me.mnul2, Me.mnuhello, Me.mnusetrate})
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
        Me.mnusetrate.Text = " &Set Hrly Rate"
        Me.mnusetrate.Visible = False
        '
        'mnuCalc
        '
        Me.mnuCalc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMathCalc, Me.mnuVDCalc, Me.mnuServiceCalc})
        Me.mnuCalc.Name = "mnuCalc"
        Me.mnuCalc.Size = New System.Drawing.Size(78, 20)
        Me.mnuCalc.Text = "&Calculators"
        '
        'mnuMathCalc
        '
        Me.mnuMathCalc.Name = "mnuMathCalc"
        Me.mnuMathCalc.Size = New System.Drawing.Size(200, 22)
        Me.mnuMathCalc.Text = "&Math Calculator"
        '
        'mnuVDCalc
        '
        Me.mnuVDCalc.Name = "mnuVDCalc"
        Me.mnuVDCalc.Size = New System.Drawing.Size(200, 22)
        Me.mnuVDCalc.Text = "&Voltage Drop Calculator"
        '
        'mnuServiceCalc
        '
        Me.mnuServiceCalc.Name = "mnuServiceCalc"
        Me.mnuServiceCalc.Size = New System.Drawing.Size(200, 22)
        Me.mnuServiceCalc.Text = "&Service Calculation"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ToolStripMenuItem3, Me.ToolStripSeparator3, Me.ToolStripMenuItem4, Me.ToolStripSeparator4, Me.ToolStripMenuItem5})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 138)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem1.Text = "&Load New DataSource"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem2.Text = "&Material Selection"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem3.Text = "&Return To Estimate"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Enabled = False
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem4.Text = "&Load New DataSource"
        Me.ToolStripMenuItem4.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem5.Text = "&Exit"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MSHFlexGrid2
        '
        Me.MSHFlexGrid2.DataSource = Nothing
        Me.MSHFlexGrid2.Location = New System.Drawing.Point(3, 16)
        Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
        Me.MSHFlexGrid2.OcxState = CType(resources.GetObject("MSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid2.Size = New System.Drawing.Size(786, 293)
        Me.MSHFlexGrid2.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(651, 537)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "TOTAL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(515, 537)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Total Tax"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(371, 537)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Total Labor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(219, 537)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Total Materials"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(40, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(225, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Hrly Rate"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Labor:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(760, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(28, 11)
        Me.Label8.TabIndex = 24
        '
        'FlexgridFrame
        '
        Me.FlexgridFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.FlexgridFrame.ContextMenuStrip = Me.ContextMenuStrip2
        Me.FlexgridFrame.Controls.Add(Me.MSHFlexGrid2)
        Me.FlexgridFrame.Controls.Add(Me.CellEditor)
        Me.FlexgridFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlexgridFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlexgridFrame.Location = New System.Drawing.Point(3, 192)
        Me.FlexgridFrame.Name = "FlexgridFrame"
        Me.FlexgridFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlexgridFrame.Size = New System.Drawing.Size(795, 315)
        Me.FlexgridFrame.TabIndex = 1
        Me.FlexgridFrame.TabStop = False
        Me.FlexgridFrame.Text = "Datasource Name"
        '
        'CellEditor
        '
        Me.CellEditor.AcceptsReturn = True
        Me.CellEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CellEditor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CellEditor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CellEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellEditor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CellEditor.Location = New System.Drawing.Point(512, 0)
        Me.CellEditor.MaxLength = 0
        Me.CellEditor.Name = "CellEditor"
        Me.CellEditor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CellEditor.Size = New System.Drawing.Size(89, 13)
        Me.CellEditor.TabIndex = 2
        Me.CellEditor.TabStop = False
        Me.CellEditor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CellEditor.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.AcceptsReturn = True
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal.Location = New System.Drawing.Point(651, 513)
        Me.txtTotal.MaxLength = 0
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal.Size = New System.Drawing.Size(105, 20)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Frame2.Controls.Add(Me.Frame5)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(3, 16)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(273, 153)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Frame5.Controls.Add(Me.AssemblyName)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(16, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(233, 57)
        Me.Frame5.TabIndex = 9
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Section Name"
        '
        'AssemblyName
        '
        Me.AssemblyName.AcceptsReturn = True
        Me.AssemblyName.BackColor = System.Drawing.SystemColors.Window
        Me.AssemblyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AssemblyName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AssemblyName.Location = New System.Drawing.Point(8, 24)
        Me.AssemblyName.MaxLength = 0
        Me.AssemblyName.Name = "AssemblyName"
        Me.AssemblyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyName.Size = New System.Drawing.Size(217, 20)
        Me.AssemblyName.TabIndex = 10
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Frame7.Controls.Add(Me.Text1)
        Me.Frame7.Controls.Add(Me.Text2)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(24, 88)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(241, 73)
        Me.Frame7.TabIndex = 17
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Estimate Name && Number"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(8, 16)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(225, 20)
        Me.Text1.TabIndex = 19
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(8, 48)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(145, 20)
        Me.Text2.TabIndex = 18
        '
        'TakeOffWindow
        '
        Me.TakeOffWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.TakeOffWindow.Controls.Add(Me.Command1)
        Me.TakeOffWindow.Controls.Add(Me.Frame7)
        Me.TakeOffWindow.Controls.Add(Me.Frame1)
        Me.TakeOffWindow.Controls.Add(Me.Frame2)
        Me.TakeOffWindow.Controls.Add(Me.MaterialsSelectionButton)
        Me.TakeOffWindow.Controls.Add(Me.TotalMaterials)
        Me.TakeOffWindow.Controls.Add(Me.TotalLabor)
        Me.TakeOffWindow.Controls.Add(Me.TotalTax)
        Me.TakeOffWindow.Controls.Add(Me.txtTotal)
        Me.TakeOffWindow.Controls.Add(Me.FlexgridFrame)
        Me.TakeOffWindow.Controls.Add(Me.Label8)
        Me.TakeOffWindow.Controls.Add(Me.Label5)
        Me.TakeOffWindow.Controls.Add(Me.Label6)
        Me.TakeOffWindow.Controls.Add(Me.Label1)
        Me.TakeOffWindow.Controls.Add(Me.Label2)
        Me.TakeOffWindow.Controls.Add(Me.Label3)
        Me.TakeOffWindow.Controls.Add(Me.Label4)
        Me.TakeOffWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TakeOffWindow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TakeOffWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TakeOffWindow.Location = New System.Drawing.Point(0, 27)
        Me.TakeOffWindow.Name = "TakeOffWindow"
        Me.TakeOffWindow.Padding = New System.Windows.Forms.Padding(0)
        Me.TakeOffWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TakeOffWindow.Size = New System.Drawing.Size(812, 581)
        Me.TakeOffWindow.TabIndex = 0
        Me.TakeOffWindow.TabStop = False
        '
        'EstSecForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(796, 593)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.TakeOffWindow)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstSecForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Section View/Edit"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlexgridFrame.ResumeLayout(False)
        Me.FlexgridFrame.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.TakeOffWindow.ResumeLayout(False)
        Me.TakeOffWindow.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
